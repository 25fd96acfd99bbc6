' Dialog that edits one value either as text or as a number, showing only the input box that
' matches ValueType. Setting ValueType, Value or ValueFormat stores the field and calls
' UpdateValue to push it into the visible box. User edits flow back into m_value through the two
' change handlers. The m_isupdating flag is raised while UpdateValue writes to the boxes, so those
' handlers do not treat that write as a user edit.
Imports Janus.Windows.GridEX.EditControls

Namespace CERP.LibControls
Public Class WinSelectValue

#Region "Types"
    Enum ValueTypes
        ValueTypeString = 1
        ValueTypeNumber = 2
    End Enum
#End Region
#Region "Properties"
    Protected m_value As Object
    Protected m_valuetype As ValueTypes
    Protected m_valueformat As String
    ''' <summary>
    ''' True only while UpdateValue runs, so the change handlers can tell its writes apart from user
    ''' edits.
    ''' </summary>
    Protected m_isupdating As Boolean = False

    Property ValueType() As ValueTypes
        Get
            Return m_valuetype
        End Get
        Set(ByVal value As ValueTypes)
            m_valuetype = value
            Select Case m_valuetype
                Case ValueTypes.ValueTypeString
                    txtStringValue.Show()
                    txtNumericValue.Hide()
                Case ValueTypes.ValueTypeNumber
                    txtStringValue.Hide()
                    txtNumericValue.Show()
            End Select
            UpdateValue()
        End Set
    End Property
    Property Label() As String
        Get
            Return Me.lblLabel.Text
        End Get
        Set(ByVal value As String)
            lblLabel.Text = value
            ' Both input boxes start 5 pixels right of the label and stop 10 pixels short of the
            ' client edge. For example, a label at 10 with width 60 and a client width of 300
            ' gives Left 75 and Width 215.
            txtStringValue.Left = lblLabel.Left + lblLabel.Width + 5
            txtNumericValue.Left = txtStringValue.Left
            txtStringValue.Width = ClientSize.Width - txtStringValue.Left - 10
            txtNumericValue.Width = txtStringValue.Width
        End Set
    End Property
    Property Value() As Object
        Get
            Return Me.m_value
        End Get
        Set(ByVal newValue As Object)
            m_value = newValue
            UpdateValue()
        End Set
    End Property
    Property ValueFormat() As String
        Get
            Return Me.m_valueformat
        End Get
        Set(ByVal value As String)
            m_valueformat = value
            UpdateValue()
        End Set
    End Property
#End Region
#Region "Constructor"
    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

    End Sub
    Public Sub New(ByVal newValueType As ValueTypes, ByVal newLabel As String, Optional ByVal newValueFormat As String = "", Optional ByVal defaultvalue As Object = Nothing)

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ValueFormat = newValueFormat
        Label = newLabel
        Value = defaultvalue
        ' ValueType is set last because its setter shows the matching box and calls UpdateValue.
        ' Until then m_valuetype matches neither case, so the earlier UpdateValue calls write
        ' nothing.
        ValueType = newValueType
        UpdateValue()

    End Sub
#End Region

    Sub UpdateValue()
        m_isupdating = True
        Select Case m_valuetype
            Case ValueTypes.ValueTypeString
                ' A DBNull value is shown as an empty text box.
                txtStringValue.Text = If(m_value Is DBNull.Value, "", m_value)

            Case ValueTypes.ValueTypeNumber
                txtNumericValue.Value = m_value
                txtNumericValue.FormatString = m_valueformat
        End Select
        m_isupdating = False
    End Sub
    Protected Overrides Sub OnShown(ByVal e As System.EventArgs)
        MyBase.OnShown(e)
        Select Case m_valuetype
            Case ValueTypes.ValueTypeNumber
                txtNumericValue.Focus()
            Case ValueTypes.ValueTypeString
                txtStringValue.Focus()

        End Select
    End Sub

    Private Sub txtNumericValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNumericValue.ValueChanged
        ' Ignore changes raised by UpdateValue writing to the box.
        If Not m_isupdating Then
            m_value = txtNumericValue.Value
        End If
    End Sub

    Private Sub txtStringValue_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStringValue.TextChanged
        If Not m_isupdating Then
            m_value = txtStringValue.Text
        End If
    End Sub

End Class
End Namespace
