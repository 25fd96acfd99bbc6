' Wraps an Activity object so scripts can read and set its subject and text, add members, save it
' and send it, each by method name. Instances come either from the first constructor, which takes
' an existing Activity, or from ACPLObject.CreateInstance, which calls the flag constructor with a
' type name. Each call arrives through ACPLObject.ExecuteMethod, which rejects disposed instances
' before ExecuteMethodInternal runs. Names not handled here go on to the base class.
Imports Quavitix.CERP.LibApplication.ACPL

Public Class ACPLActivity
    Inherits ACPLObject

    Protected mObj As Activity

    Public Sub New(identifier As String, name As String, obj As Activity, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)
        Me.mObj = obj
    End Sub

    ''' <summary>
    ''' Reached by reflection from ACPLObject.CreateInstance. p1 is parsed case-insensitively as an
    ''' ActivityTypes name, and a failed parse throws before any activity is created.
    ''' </summary>
    Public Sub New(cf As CreateInstanceConstructorFlags, p1 As String)
        MyBase.New(System.Guid.NewGuid.ToString, "ACPLActivity", True)
        Dim tpe As LibApplication.Activity.ActivityTypes = Activity.ActivityTypes.None
        If Not System.Enum.TryParse(Of LibApplication.Activity.ActivityTypes)(p1, True, tpe) Then
            Throw New ACPLException("Invalid ActivityType")
        End If
        Me.mObj = Activity.CreateActivity(tpe, True)
    End Sub

    Public Overrides Function ExecuteMethodInternal(methodname As String, params As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try
            ' Lower-casing makes script method names case-insensitive here, but the base class
            ' still receives the original name.
            Select Case methodname.ToLower

                Case "getsubject"
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.String, Me.mObj.Subject)

                Case "setsubject"
                    Me.mObj.Subject = CERP.LibSystem.Conv.ToString(params(0).Value, "")
                    Return Nothing

                Case "settext"
                    ' E-mail activities keep their text in BodyHTML, so the text goes there
                    ' instead of Text.
                    If TypeOf Me.mObj Is ActivityEMail Then
                        CType(Me.mObj, ActivityEMail).BodyHTML = CERP.LibSystem.Conv.ToString(params(0).Value, "")
                    Else
                        Me.mObj.Text = CERP.LibSystem.Conv.ToString(params(0).Value, "")
                    End If

                ' Expects four parameters in order: an integer passed as rk, the address, a
                ' member-type name parsed case-insensitively, and the member name. Like settext,
                ' this branch has no Return, so the call yields Nothing.
                Case "addmember"
                    Dim rk As Integer = CERP.LibSystem.Conv.ToInteger(params(0).Value, 0)
                    Dim memaddress As String = CERP.LibSystem.Conv.ToString(params(1).Value, "")
                    Dim memtype As String = CERP.LibSystem.Conv.ToString(params(2).Value, "")
                    Dim membername As String = CERP.LibSystem.Conv.ToString(params(3).Value, "")
                    Dim actMemType As Activity.ActivityMemberTypes = Activity.ActivityMemberTypes.None
                    If Not System.Enum.TryParse(Of LibApplication.Activity.ActivityMemberTypes)(memtype, True, actMemType) Then
                        Throw New ACPLException("Invalid MemberType")
                    End If
                    Me.mObj.InsertMember(rk, memaddress, actMemType, membername)

                Case "save"
                    Me.mObj.Save()
                    Return Nothing

                Case "send"
                    ' Activities that do not implement IActivitySendable are skipped without
                    ' error.
                    If TypeOf Me.mObj Is IActivitySendable Then
                        Dim createMessageObjectOnly As Boolean = False
                        ' The first parameter is optional, and only a value that converts to True
                        ' requests the message object alone.
                        If params.Count > 0 AndAlso CERP.LibSystem.Conv.ToBool(params(0).Value, False) = True Then
                            createMessageObjectOnly = True
                        End If
                        CType(Me.mObj, IActivitySendable).Send(createMessageObjectOnly, Nothing)
                    End If
                    Return Nothing

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select
        Catch ex As Exception
            ' Every failure in the branches above, including the base class's unknown-method
            ' exception, is thrown again as a RuntimeException that carries the type name and only
            ' the inner message.
            Me.ThrowObjectException(ex)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' The base step runs first, then the wrapped activity is released. This runs only for
    ''' disposable instances, and both constructors make the instance disposable unless the first is
    ''' told otherwise.
    ''' </summary>
    Public Overrides Sub DisposeInternal()
        MyBase.DisposeInternal()
        CERP.LibSystem.Memory.DisposeObject(Me.mObj)
    End Sub
End Class
