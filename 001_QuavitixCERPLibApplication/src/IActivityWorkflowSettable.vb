''' <summary>
''' Contract for setting an object's next workflow state, with the object given by type name and
''' integer id.
''' </summary>
Public Interface IActivityWorkflowSettable
    Sub SetNextWorkflowState(ByVal objecttype As String, ByVal objectid As Integer, ByVal wsn As Integer)
End Interface
