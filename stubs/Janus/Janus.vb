' Stand-in for the Janus WinForms controls (Janus.Windows.*): see README.md, stubs/.
Namespace Janus.Windows
End Namespace
