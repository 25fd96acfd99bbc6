' Defines an application exception that carries an integer error number, plus shared helpers that
' show any exception in a modal dialog. ShowException fills a CERPExceptionDialog and reads back
' its error text. It turns the line breaks in that text into <br/>, writes a German trace entry at
' AppError level, then shows the dialog. Both Show overloads forward to the parentless
' ShowException. ShowSoftException shows a separate soft dialog and writes no trace.
Imports Microsoft.VisualBasic

Public Class CERPException
       Inherits ApplicationException

       ''' <summary>
       ''' Error numbers of CERPException; ERROR_NUMBERS and ErrorCodes are two callers' names.
       ''' </summary>
       Public Enum ERROR_NUMBERS
           UNDEFINED_ERROR_OR_EXCEPTION = 0
       End Enum
       Public Enum ErrorCodes
           GENERAL_NO_NOTIFYCALLBACK_METHOD_SETUP = 1001
       End Enum

       ' Error code
       Protected m_errornumber As Integer

       ' Constructor sets error code and public property
       Public Sub New(ByVal id As Integer, ByVal message As String, Optional ByVal innerexception As Exception = Nothing, Optional ByVal bIsCritical As Boolean = False)
           MyBase.New(message, innerexception)
           m_errornumber = id
           ' The number is also stored in Exception.Data under "error.number", so code that reads
           ' only the Data dictionary still sees it.
           Me.Data.Add("error.number", id)
       End Sub

       ' Public property to get error code
       Public ReadOnly Property ErrorNumber() As Integer
           Get
               Return m_errornumber
           End Get
       End Property

       Public Shared Sub [Show](ByVal ex As Exception, Optional ByVal bIsCritical As Boolean = False, Optional ByVal EndAppCallback As EndAppCallbackDelegate = Nothing)
           ShowException(ex, bIsCritical, EndAppCallback)
       End Sub

       Public Shared Sub [Show](ByVal ex As Exception, ByVal s As String, Optional ByVal bIsCritical As Boolean = False, Optional ByVal EndAppCallback As EndAppCallbackDelegate = Nothing)
           ShowException(ex, bIsCritical, EndAppCallback)
       End Sub

	Public Shared Sub ShowException(ByVal ex As Exception, Optional ByVal bIsCritical As Boolean = False, Optional ByVal EndAppCallback As EndAppCallbackDelegate = Nothing)
           Dim ceDialog As New CERPExceptionDialog()
           ceDialog.TopMost = True
           ceDialog.CurrentException = ex
           ' The text is read only after CurrentException has been assigned, so this assignment
           ' order must be kept.
           Dim MsgText As String = ceDialog.txtError.Text
           ' Replacing CrLf before the single characters turns "a" CrLf "b" into "a<br/>b". If Cr
           ' were replaced first, the pair would give "a<br/><br/>b".
           MsgText = MsgText.Replace(vbCrLf, "<br/>")
           MsgText = MsgText.Replace(vbCr, "<br/>")
           MsgText = MsgText.Replace(vbLf, "<br/>")
           Dim s As String = "Ein Anwendungsfehler ist aufgetreten und wird protokolliert (.NET). Fehlernachricht: " + ex.Message + ". Fehlerdetails: " + MsgText + "."
           ' The trace is written before the dialog opens, so the error is logged even if the user
           ' never closes the dialog.
           Quavitix.CERP.LibSystem.CERPTracing.GetInstance.Trace(s, Quavitix.CERP.LibSystem.CERPTracing.TraceLevels.AppError, 1, False)
           ceDialog.ShowDialog()
           ' ShowDialog blocks, so the callback runs only after the user closes the dialog. It
           ' runs only when bIsCritical is true and a callback was passed.
           If bIsCritical Then EndAppCallback?.Invoke()
       End Sub

	Public Shared Sub ShowException(ByVal ex As Exception, ByRef parent As System.Windows.Forms.Form, Optional ByVal bIsCritical As Boolean = False, Optional ByVal EndAppCallback As EndAppCallbackDelegate = Nothing)
           Dim ceDialog As New CERPExceptionDialog()
           ceDialog.TopMost = True
           ceDialog.CurrentException = ex

           Dim MsgText As String = ceDialog.txtError.Text
           MsgText = MsgText.Replace(vbCrLf, "<br/>")
           MsgText = MsgText.Replace(vbCr, "<br/>")
           MsgText = MsgText.Replace(vbLf, "<br/>")
           Dim s As String = "Ein Anwendungsfehler ist aufgetreten und wird protokolliert (.NET). Fehlernachricht: " + ex.Message + ". Fehlerdetails: " + MsgText + "."
           Quavitix.CERP.LibSystem.CERPTracing.GetInstance.Trace(s, Quavitix.CERP.LibSystem.CERPTracing.TraceLevels.AppError, 1, False)

           ' With a parent, the dialog is shown owned by it, and the parent is brought back to the
           ' front after the dialog closes.
           If Not parent Is Nothing Then
               ceDialog.ShowDialog(parent)
               parent.BringToFront()
           Else
               ceDialog.ShowDialog()
           End If
           If bIsCritical Then EndAppCallback?.Invoke()
       End Sub

	''' <summary>
	''' Unlike ShowException, this writes no trace and has no critical or end-application handling.
	''' </summary>
	Public Shared Sub ShowSoftException(ByVal title As String, ByVal message As String, ByVal ex As Exception)
           Dim ceDialog As New CERPExceptionSoftDialog()
           ceDialog.TopMost = True
           ceDialog.CurrentTitle = title
           ceDialog.CurrentMessage = message
           ceDialog.CurrentException = ex
           ceDialog.ShowDialog()
       End Sub

	''' <summary>
	''' The callback takes no arguments, so the caller decides how the application ends.
	''' </summary>
	Public Delegate Sub EndAppCallbackDelegate()

End Class
