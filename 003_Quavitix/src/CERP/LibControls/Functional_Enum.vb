' Declares the contracts that folder-style controls and object classes implement, plus shared
' enums for PDF output and image sizes. IFolderItemOperations covers creating, opening, listing,
' deleting and restoring items, and returns item lists as CERPSqlDataObject. IFolderPrint hands
' out print documents and preview controls. IUseDatabase receives a database and a value list. The
' imported namespace supplies the PrinterSettings and PrintDocument types used by the print
' members.
Imports System.Drawing.Printing

Namespace CERP.LibControls


    Public Interface IFolderExportExcelList
        Sub ExportExcelList()
    End Interface
    Public Interface IFolderItemOperations
        Function GetFolderObjectTypeInfo(Optional ByVal typename As String = "") As FolderObjectTypeInfo
        Function CreateItem(Optional ByVal objecttype As String = "", Optional ByVal IsWIndow As Boolean = False) As Object
        Function OpenItem(ByVal objectid As Integer, Optional ByVal objecttype As String = "", Optional ByVal IsWindow As Boolean = False, Optional ByVal objectlevel As ObjectOpenLevels = Nothing) As Object
        Sub OpenItemsFinalize()
        Sub DeleteItems()
        Function GetItemList(Optional ByVal params As SortedList(Of String, Object) = Nothing) As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
        Function GetDeletedItemList() As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject
        ''' <summary>
        ''' IsPermanent defaults to False, so a call that leaves it out asks for a non-permanent
        ''' delete; the outcome comes back as a DeleteReturnValues code, while UndeleteItem returns
        ''' only a Boolean.
        ''' </summary>
        Function DeleteItem(ByVal id As Integer, ByVal typename As String, Optional ByVal IsPermanent As Boolean = False) As DeleteReturnValues
        Function UndeleteItem(ByVal id As Integer, ByVal typename As String) As Boolean

        ''' <summary>
        ''' The explicit values keep these codes fixed as integers; an unassigned variable of this
        ''' type holds 0, which reads as Deleted.
        ''' </summary>
        Enum DeleteReturnValues As Integer
            Deleted = 0
            NotDeleted_AccessDenied = 1
            NotDeleted_NotImplemented = 2
        End Enum
    End Interface
    Public Interface IFolderPrint
        Function CanPrint() As Boolean
        Sub Print_DisposeDocument()
        Function Print_GetPreviewControl(ByVal tp As String, Optional ByVal settings As PrinterSettings = Nothing, Optional ByVal pec As PrintEndCallback = Nothing) As PrintPreviewControl
        Function Print_GetDocument(Optional ByVal settings As PrinterSettings = Nothing, Optional ByVal pec As PrintEndCallback = Nothing) As PrintDocument
        Function Print_GetTotalPages() As Integer
        Function Print_GetPrinterSettings() As PrinterSettings

        ''' <summary>
        ''' A parameterless callback that callers may pass as pec to both print methods above, where
        ''' it defaults to Nothing.
        ''' </summary>
        Delegate Sub PrintEndCallback()
    End Interface
    Public Interface IPaintControl
        Sub InvokePaint(ByVal e As PaintEventArgs)
        Sub InvokePaintBackground(ByVal e As PaintEventArgs)


    End Interface
    Public Interface IObjectClassMethods
        Function GetObjectTypeInfo() As ObjectTypeInfo

    End Interface


    Public Interface IUseDatabase
        Sub InitializeDatabase(ByVal d As LibDatabase.Sql.CERPSqlDatabase)
        Sub InitializeValueList(ByVal vl As Quavitix.CERP.LibDatabase.Sql.CERPSqlDataObject)
    End Interface

    Public Enum PDFLayoutMode As Integer
        DontCare = 0
        SinglePage = 1
        OneColumn = 2
        TwoColumnLeft = 3
        TwoColumnRight = 4
    End Enum

    Public Enum PDFPageMode As Integer
        none = 0
        bookmarks = 1
        thumbs = 2
    End Enum

    Public Enum PDFViewMode As Integer
        Fit = 0
        FitV = 1
        FitH = 2
        FitB = 3
        FitBV = 4
        FITBH = 5
    End Enum



        ''' <summary>
        ''' Each value equals the image's edge length in pixels, so CInt(x48x48) yields 48 for a 48
        ''' by 48 image; the sizes step by 16 from 16 to 224.
        ''' </summary>
        Public Enum CERPControlImageSizes As Integer
            x16x16 = 16
            x32x32 = 32
            x48x48 = 48
            x64x64 = 64
            x80x80 = 80
            x96x96 = 96
            x112x112 = 112
            x128x128 = 128
            x144x144 = 144
            x160x160 = 160
            x176x176 = 176
            x192x192 = 192
            x208x208 = 208
            x224x224 = 224
        End Enum



End Namespace
