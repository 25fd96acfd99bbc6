' Extends a combo box with stored names for a data table and column, a display table, column and
' value, a display source and several flags. In the code shown only two flags change behaviour.
' OpenDropDownOnKeyDown lets ordinary key presses open the list, and RejectNotInList makes
' validation refuse text that matches no list entry. The remaining properties are only stored and
' returned here.
Imports System.ComponentModel
Imports System.Windows.Forms
Namespace CERP.LibControls
Public Class DBComboBox
    Inherits Janus.Windows.EditControls.UIComboBox
#Region " Properties "
    ''' <summary>
    ''' Values start at 1, so a zero value of this type matches neither member; the field below is
    ''' set to DataObject explicitly for that reason.
    ''' </summary>
    Public Enum DisplaySources
        DataObject = 1     'Display Column holds display text
        ValueLists = 2     'Display Column holds value for DisplayText look up in ValueList
    End Enum

    ''' <summary>
    ''' Each string field starts as an empty string rather than Nothing, so readers of these
    ''' properties get "" until a form assigns a value.
    ''' </summary>
    Protected m_datatable As String = ""
    Public Property DataTable() As String
        Get
            Return m_datatable
        End Get
        Set(ByVal Value As String)
            m_datatable = Value
        End Set
    End Property

    Protected m_datacolumn As String = ""
    Public Property DataColumn() As String
        Get
            Return m_datacolumn
        End Get
        Set(ByVal Value As String)
            m_datacolumn = Value
        End Set
    End Property

    Protected m_displaytable As String = ""
    Public Property DisplayTable() As String
        Get
            Return m_displaytable
        End Get
        Set(ByVal Value As String)
            m_displaytable = Value
        End Set
    End Property

    Protected m_displaycolumn As String = ""
    Public Property DisplayColum() As String
        Get
            Return m_displaycolumn
        End Get
        Set(ByVal Value As String)
            m_displaycolumn = Value
        End Set
    End Property

    Protected m_displayvalue As String = ""
    Public Property DisplayValue() As String
        Get
            Return m_displayvalue
        End Get
        Set(ByVal Value As String)
            m_displayvalue = Value
        End Set
    End Property

    Protected m_displaysource As DisplaySources = DisplaySources.DataObject
    Public Property DisplaySource() As DisplaySources
        Get
            Return m_displaysource
        End Get
        Set(ByVal Value As DisplaySources)
            m_displaysource = Value
        End Set
    End Property

    ''' <summary>
    ''' False by default, so the control types like a plain combo until this is switched on.
    ''' </summary>
    Protected m_opendropdownonkeydown As Boolean = False
    Public Property OpenDropDownOnKeyDown() As Boolean
        Get
            Return m_opendropdownonkeydown
        End Get
        Set(ByVal Value As Boolean)
            m_opendropdownonkeydown = Value
        End Set
    End Property

    ''' <summary>
    ''' Off by default, so validation accepts free text that is not in the list.
    ''' </summary>
    Protected m_rejectnotinlist As Boolean = False
    Public Property RejectNotInList() As Boolean
        Get
            Return m_rejectnotinlist
        End Get
        Set(ByVal Value As Boolean)
            m_rejectnotinlist = Value
        End Set
    End Property

    Protected m_suppressmaxlength As Boolean = False
    Public Property SuppressMaxLength() As Boolean
        Get
            Return m_suppressmaxlength
        End Get
        Set(ByVal Value As Boolean)
            m_suppressmaxlength = Value
        End Set
    End Property

#End Region

#Region " Events "
    ''' <summary>
    ''' The base handler runs first. With the flag on, any key except Escape, Enter, Tab or Shift
    ''' opens the list; for example, typing "a" drops the list down, while Tab moves focus on
    ''' without opening it.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If Not m_opendropdownonkeydown Then Exit Sub
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Tab Or e.KeyCode = Keys.ShiftKey Then
            Exit Sub
        Else
            Me.DroppedDown = True
        End If
    End Sub

    ''' <summary>
    ''' Base validation runs before the check so that NotInList reflects the current text.
    ''' Cancelling keeps focus in the control with a brown background and a beep. A later valid
    ''' entry restores the window colour, but only while the flag is on.
    ''' </summary>
    Protected Overrides Sub OnValidating(ByVal e As System.ComponentModel.CancelEventArgs)
        MyBase.OnValidating(e)

        If m_rejectnotinlist Then
            If MyBase.NotInList = True Then
                Me.BackColor = System.Drawing.Color.SandyBrown
                Beep()
                e.Cancel = True
            Else
                Me.BackColor = System.Drawing.SystemColors.Window
            End If
        End If
    End Sub
#End Region

#Region " Dispose and Visuals "
    ''' <summary>
    ''' Data bindings are detached before the base class disposes the control.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Me.DataBindings.Clear()
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
End Namespace
