''' <summary>
''' Shows a busy cursor for the lifetime of a Using block. The constructor sets the cursor according
''' to the mode, and Wait_AppWide also sets Application.UseWaitCursor. Dispose restores the default
''' cursor and clears the application-wide flag in every mode.
''' </summary>
Public Class CursorWait
  Implements IDisposable

  Public Enum CursorWaitModes
    Wait = 1
    Wait_AppWide = 2
    AppStarting = 3
    WindowsDefault = Wait
  End Enum

  Public Sub New(Optional ByVal mode As CursorWaitModes = CursorWaitModes.Wait)

    Select Case mode
      Case CursorWaitModes.Wait
        Cursor.Current = Cursors.WaitCursor
      Case CursorWaitModes.Wait_AppWide
        Cursor.Current = Cursors.WaitCursor
        Application.UseWaitCursor = True
      Case CursorWaitModes.AppStarting
        Cursor.Current = Cursors.AppStarting
    End Select

  End Sub

  Public Sub Dispose() Implements IDisposable.Dispose

    Cursor.Current = Cursors.Default
    Application.UseWaitCursor = False

  End Sub

End Class
