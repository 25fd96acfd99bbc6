''' <summary>
''' Declares per-folder value-list operations: reload the lists from a CERPSqlDatabase, dispose
''' them, and look up or select a value for a given GridEX row and column.
''' </summary>
Public Interface IFolderEditableDatabaseTableLookupManager
    Sub ReloadValueLists(ByVal fldr As Folder, ByVal db As Quavitix.CERP.LibDatabase.Sql.CERPSqlDatabase)
    Sub DisposeValueLists(ByVal fldr As Folder)
    Sub LookupValue(ByVal fldr As Folder, ByVal row As Janus.Windows.GridEX.GridEXRow, ByVal col As Janus.Windows.GridEX.GridEXColumn)
    Sub SelectValue(ByVal fldr As Folder, ByVal row As Janus.Windows.GridEX.GridEXRow, ByVal col As Janus.Windows.GridEX.GridEXColumn)
End Interface
