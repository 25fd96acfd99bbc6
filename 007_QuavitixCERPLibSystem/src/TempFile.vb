' Creates a scratch file that is removed again on Dispose. The file lives either in a fresh
' directory from TempDirs.CreateLocalTempDir or in a directory the caller supplies. The
' constructor picks a name (fixed, taken from a source file, or random) and creates the file,
' empty or as a copy of the source. It also records whether the directory belongs to this
' instance. Path is rebuilt on every read from the directory and m_name, so RenameFile and
' ConvertToPDF must keep m_name matching the file on disk.
Imports System.IO

Public Class TempFile
    Implements IDisposable

    ''' <summary>
    ''' True only when the constructor created the directory itself; Dispose then deletes the whole
    ''' directory instead of just the file.
    ''' </summary>
    Private m_isownpath As Boolean = False

    Private m_directory As String
    Private m_name As String

    Public ReadOnly Property Directory As String
        Get
            Return Me.m_directory
        End Get
    End Property

    Public ReadOnly Property Name As String
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Path As String
        Get
            Return My.Computer.FileSystem.CombinePath(Me.m_directory, Me.m_name)
        End Get
    End Property

    ''' <summary>
    ''' Makes up to 50 attempts and creates the first name not already present in the directory.
    ''' Only the random 10-character name changes between attempts. A fixed or source-derived name
    ''' that already exists is retried unchanged, so all 50 attempts fail and the exception below is
    ''' thrown.
    ''' </summary>
    Public Sub New(Optional directory As String = "", Optional ByVal targetFileName As String = "", Optional ByVal sourceFilePath As String = "")
        Me.m_directory = directory
        If (Me.m_directory.Length = 0) Then
            Me.m_directory = TempDirs.CreateLocalTempDir()
            Me.m_isownpath = True
        Else
            ' A fixed name in a shared directory would collide between instances, so it is
            ' rejected here; a name taken from sourceFilePath is still allowed.
            If (targetFileName.Length > 0) Then Throw New InvalidOperationException("Cannot use shared path with fixed temp filename")
        End If

        For i As Integer = 0 To 50 - 1
            If (targetFileName.Length > 0) Then
                Me.m_name = targetFileName
            Else
                If (sourceFilePath.Length > 0) Then
                    Dim fi = My.Computer.FileSystem.GetFileInfo(sourceFilePath)
                    Me.m_name = fi.Name
                Else
                    Me.m_name = UtilString.GetRandomString(10) & ".tmp"
                End If
            End If
            If Not My.Computer.FileSystem.FileExists(My.Computer.FileSystem.CombinePath(Me.m_directory, Me.m_name)) Then
                If (sourceFilePath.Length > 0) Then
                    My.Computer.FileSystem.CopyFile(sourceFilePath, My.Computer.FileSystem.CombinePath(Me.m_directory, Me.m_name), True)
                Else
                    ' An empty file is written so the chosen name is claimed on disk straight
                    ' away.
                    My.Computer.FileSystem.WriteAllText(My.Computer.FileSystem.CombinePath(Me.m_directory, Me.m_name), "", False)
                End If

                Return
            End If
        Next
        Throw New InvalidOperationException("No free temp file name available")
    End Sub


    ''' <summary>
    ''' newFileName must be a bare name, not a path; the file stays in the same directory, and
    ''' m_name is updated only after the rename succeeds.
    ''' </summary>
    Public Sub RenameFile(newFileName As String)
        My.Computer.FileSystem.RenameFile(Me.Path, newFileName)
        Me.m_name = newFileName
    End Sub

    Public Sub ConvertToPDF(Optional ByVal throwIfNotPossible As Boolean = False)
        ' The converted copy replaces this file's content in place. Its name can differ, for
        ' example when only the extension changes, and in that case this file takes the converted
        ' file's name.
        Using tmp = FileHelper.ConvertToPDF(Me.Path, False, "", throwIfNotPossible, False, "", "", "", "default.signaturepage.html", Nothing, Nothing)
            My.Computer.FileSystem.CopyFile(tmp.Path, Me.Path, True)

            'Wenn die Endung der temporären Datei und die Endung der Zieldatei ungleich sind, muss die Datei umbenannt werden.
            Dim tempinfo = My.Computer.FileSystem.GetFileInfo(tmp.Path)
            Dim destfile = My.Computer.FileSystem.GetFileInfo(Me.Path)

            If tempinfo.Name <> destfile.Name Then
                RenameFile(tmp.Name)
            End If
        End Using
    End Sub

    Public Sub SetReadOnly()
        Dim attr As FileAttributes = File.GetAttributes(Me.Path)
        attr = attr Or FileAttributes.ReadOnly
        File.SetAttributes(Me.Path, attr)
    End Sub

    Public Sub UnsetReadOnly()
        Dim attr As FileAttributes = File.GetAttributes(Me.Path)
        ' Clears only the ReadOnly bit and keeps every other attribute as it was.
        attr = attr And Not FileAttributes.ReadOnly
        File.SetAttributes(Me.Path, attr)
    End Sub

#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        ' disposedValue is set even when disposing is False, so after any Dispose call a later
        ' Dispose(True) deletes nothing.
        If Not Me.disposedValue Then
            If disposing Then
                If m_isownpath Then
                    ' Attributes are reset first so that DeleteAllContents can also remove files
                    ' made read-only through SetReadOnly.
                    ResetAttributes(Me.Directory)
                    My.Computer.FileSystem.DeleteDirectory(Me.Directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Else
                    My.Computer.FileSystem.DeleteFile(Me.Path)
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Me.Dispose(True)
    End Sub

    ''' <summary>
    ''' Walks the tree recursively and sets every file to Normal; a failure on one file is swallowed
    ''' so the rest of the tree is still processed.
    ''' </summary>
    Private Sub ResetAttributes(dirPath As String)
        Dim d = My.Computer.FileSystem.GetDirectoryInfo(dirPath)
        For Each f In d.GetFiles
            Try
                f.Attributes = FileAttributes.Normal
            Catch ex As Exception

            End Try
        Next
        For Each d2 In d.GetDirectories
            ResetAttributes(d2.FullName)
        Next
    End Sub

#End Region
End Class
