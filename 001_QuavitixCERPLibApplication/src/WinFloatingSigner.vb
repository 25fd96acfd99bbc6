' Shows a borderless, topmost popup form with a drop shadow for picking a letter signer. On load
' it fills a context menu with one command per enabled user from the "user" value list. Each
' command's key holds the user's system name after a "user:" prefix. Clicking such a command looks
' up that user and copies their name, position, title and contact fields into the text boxes. OK
' and Cancel set the dialog result and close the form.
Imports Quavitix.CERP.LibSystem

Public Class WinFloatingSigner
    Inherits System.Windows.Forms.Form
    Implements IAppearanceCustom

    Private Const CS_DROPSHADOW = &H20000
    Private Const WS_POPUP = &H80000000
    Private Const WS_EX_TOPMOST As Integer = &H8

    Protected m_isautochange As Boolean = False

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp As System.Windows.Forms.CreateParams = MyBase.CreateParams
            ' OR-ing keeps the base window styles while adding the shadow, popup and topmost
            ' flags.
            cp.ClassStyle = cp.ClassStyle Or CS_DROPSHADOW
            cp.Style = cp.Style Or WS_POPUP
            cp.ExStyle = cp.ExStyle Or WS_EX_TOPMOST

            Return cp
        End Get
    End Property

    Public Sub New()
        InitializeComponent()

        Me.KeyPreview = True

        CERPAppearance.Set(Me, False)
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        MyBase.OnLoad(e)

        Dim row As DataRow, word As String
        ' The empty filter selects every row, sorted by username and then username_first.
        For Each row In CERPApplication.Instance.ValueList("user").Dataset.Tables(0).Select("", "username,username_first")
            word = row("username").ToString.Trim
            ' For example, "Smith" and "Anna" give "Smith, Anna". The comma is added only when the
            ' surname is non-empty, so an empty surname gives just "Anna".
            If row("username_first").ToString.Trim <> "" Then
                If word.Length > 0 Then word &= ", "
                word &= row("username_first").ToString.Trim
            End If

            Dim command As New Janus.Windows.UI.CommandBars.UICommand("user:" & row("usersystemname").ToString, word)
            ' A disabled user still gets a command object, but it is never added, so it does not
            ' show in the menu.
            If Not Conv.ToBool(row("disabled"), False) Then
                Me.ctxSelectuser.Commands.Add(command)
            End If
        Next
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Public Sub OnSetAppearance(Optional ByRef bDontStyle As Boolean = False) Implements IAppearanceCustom.OnSetAppearance
        CERPAppearance.Set(CommandManager, False)
    End Sub

    Public Sub OnSetAppearanceFinished() Implements IAppearanceCustom.OnSetAppearanceFinished
    End Sub

    Private Sub CommandManager_CommandClick(ByVal sender As Object, ByVal e As Janus.Windows.UI.CommandBars.CommandEventArgs) Handles CommandManager.CommandClick
        ' Keys without the "user:" prefix are ignored.
        If e.Command.Key.StartsWith("user:") Then
            ' Substring(5) drops the five-character "user:" prefix set in OnLoad, leaving the
            ' system name.
            Dim usersystemname As String = e.Command.Key.Substring(5)
            Dim userInfo As System.Data.DataRow
            userInfo = CERPApplication.Instance.GetUserData(usersystemname)
            Me.txtLetterSigner.Text = userInfo("username").ToString
            Me.txtLetterSigner_First.Text = userInfo("username_first").ToString
            Me.txtLetterSigner_Position.Text = userInfo("userposition").ToString
            Me.txtLetterSigner_Title.Text = userInfo("usertitle").ToString
            Me.txtLetterSigner_Phone.Text = userInfo("userphone").ToString
            Me.txtLetterSigner_Mail.Text = userInfo("usermail").ToString
            Me.txtLetterSigner_Cellphone.Text = userInfo("usercellphone").ToString
            Me.txtLetterSigner_Fax.Text = userInfo("userfax").ToString
        End If
    End Sub
End Class
