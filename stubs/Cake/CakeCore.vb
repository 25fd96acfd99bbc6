' Stand-in for the Cake build system's core library (Cake.Core): the ICakeContext interface with the
' types of its members, and FilePath, as far as the project's callers (winUpdateWizard) use them.
Namespace Cake.Core
    Public Interface ICakeContext
        ReadOnly Property FileSystem As IO.IFileSystem
        ReadOnly Property Environment As ICakeEnvironment
        ReadOnly Property Globber As IO.IGlobber
        ReadOnly Property Log As Diagnostics.ICakeLog
        ReadOnly Property Arguments As ICakeArguments
        ReadOnly Property ProcessRunner As IO.IProcessRunner
        ReadOnly Property Registry As IO.IRegistry
        ReadOnly Property Tools As Tooling.IToolLocator
        ReadOnly Property Data As ICakeDataResolver
        ReadOnly Property Configuration As Configuration.ICakeConfiguration
    End Interface
    Public Interface ICakeEnvironment
    End Interface
    Public Interface ICakeArguments
    End Interface
    Public Interface ICakeDataResolver
    End Interface
End Namespace

Namespace Cake.Core.IO
    Public Interface IFileSystem
    End Interface
    Public Interface IGlobber
    End Interface
    Public Interface IProcessRunner
    End Interface
    Public Interface IRegistry
    End Interface

    Public Class FilePath
        Public ReadOnly Property FullPath As String
        Public Sub New(path As String)
            ' The path is kept exactly as given, unlike Cake's FilePath, which turns backslashes
            ' into slashes and rejects an empty path.
            FullPath = path
        End Sub
        Public Overrides Function ToString() As String
            Return FullPath
        End Function
    End Class
End Namespace

Namespace Cake.Core.Diagnostics
    Public Interface ICakeLog
    End Interface
End Namespace

Namespace Cake.Core.Tooling
    Public Interface IToolLocator
    End Interface
End Namespace

Namespace Cake.Core.Configuration
    Public Interface ICakeConfiguration
    End Interface
End Namespace
