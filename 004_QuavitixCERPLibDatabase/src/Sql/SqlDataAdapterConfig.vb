#Region " Imports "

Imports System.Data.SqlClient

#End Region ' Imports

#Region " CERP "

Namespace Sql

    ''' <summary>
    ''' Plain holder of adapter settings with public mutable fields. Fields without an initializer
    ''' start as Nothing or False. Each Custom*Command exists both as SQL text and as a ready
    ''' SqlCommand (the Ex fields).
    ''' </summary>
    Public Class SqlDataAdapterConfig

#Region " Properties "

        Public SelectCommand As String
        Public IdxCol As String                ' doubble Idx are not supported !
        Public NoPrimaryKey As Boolean
        Public TableMappings() As String
        Public Name As String
        Public IsUpdateable As Boolean = False ' True if SelectCommand of Adapter should be Updated in GetUpdate
        Public IsLockable As Boolean = False   ' True if SelectCommand of Adapter should be Locked in GetLockable
        Public IsAccessable As Boolean = False ' True if SelectCommand of Adapter should be TestedAccessable in GetAccessable
        Public ShouldBeUpdated As Boolean = True
        ''' <summary>
        ''' Keys are unique and kept sorted by table name.
        ''' </summary>
        Public DatabaseTables As New SortedList(Of String, Boolean) ' string:tablename; boolean:Should be Locked; true Cmd needs the lock
        Public CustomUpdateCommand As String
        Public CustomDeleteCommand As String
        Public CustomInsertCommand As String
        Public DontUseCommandBuilder As Boolean = False
        Public CustomUpdateCommandEx As SqlCommand
        Public CustomDeleteCommandEx As SqlCommand
        Public CustomInsertCommandEx As SqlCommand
        Public IsIgnoreAccessDeniedError As Boolean = False
        Public IsHadAccessDeniedError As Boolean = False
        Public IsMappingSchemaWithKey As Boolean = False

        Public IsErrorAccessDenied As Boolean
        Public IsSchemaData As Boolean = False
#End Region ' Properties

    End Class

End Namespace

#End Region ' CERP
