' Declares an updater type that adds nothing of its own, taking all its behaviour from
' BackgroundTasksBase.
Imports Quavitix.CERP.LibApplication

Public Class BTUpdater : Inherits BackgroundTasksBase
End Class
