' Stand-in for the Syncfusion libraries: see README.md, stubs/.
Namespace Syncfusion
End Namespace
