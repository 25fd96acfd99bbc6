''' <summary>
''' Allgemeine Hilfsfunktionen für Controls und Dateien.
''' </summary>
Public Class Util

    ''' <summary>
    ''' All controls below parent, depth first, each parent listed before its children; parent
    ''' itself is not in the list.
    ''' </summary>
    Public Shared Function GetAllControls(ByVal parent As Control) As List(Of Control)
        Dim result As New List(Of Control)
        For Each ctl As Control In parent.Controls
            result.Add(ctl)
            result.AddRange(GetAllControls(ctl))
        Next
        Return result
    End Function

    ''' <summary>
    ''' Disposes every control of the collection with its children; the collection is emptied.
    ''' </summary>
    Public Shared Sub DisposeAllControls(ByVal ctls As Control.ControlCollection)
        For Each ctl As Control In ctls.Cast(Of Control).ToList
            ctl.Dispose()
        Next
    End Sub

    ''' <summary>
    ''' Controls implementing IReadOnlyAwareControl set themselves read-only; every other control
    ''' with a writable Boolean property ReadOnly gets it set to True.
    ''' </summary>
    Public Shared Sub SetControlsReadOnly(ByVal parent As Control)
        For Each ctl As Control In GetAllControls(parent)
            If TypeOf ctl Is IReadOnlyAwareControl Then
                CType(ctl, IReadOnlyAwareControl).SetReadOnly()
            Else
                Dim p = ctl.GetType.GetProperty("ReadOnly", GetType(Boolean))
                If p IsNot Nothing AndAlso p.CanWrite Then p.SetValue(ctl, True, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' length characters, each picked at random from chars.
    ''' </summary>
    Public Shared Function GenerateRandomString(ByVal length As Integer, ByVal chars As String) As String
        Dim sb As New Text.StringBuilder
        Using rng = System.Security.Cryptography.RandomNumberGenerator.Create()
            Dim b(3) As Byte
            For i As Integer = 1 To length
                rng.GetBytes(b)
                sb.Append(chars(CInt(BitConverter.ToUInt32(b, 0) Mod CUInt(chars.Length))))
            Next
        End Using
        Return sb.ToString
    End Function

    ''' <summary>
    ''' newName is a bare file name, so the file stays in its folder.
    ''' </summary>
    Public Shared Sub RenameFile(ByVal path As String, ByVal newName As String)
        My.Computer.FileSystem.RenameFile(path, newName)
    End Sub

End Class
