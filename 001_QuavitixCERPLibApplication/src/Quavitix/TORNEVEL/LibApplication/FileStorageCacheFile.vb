' Holds the metadata for one cached file: its guid, name, cached path, hash, partition key, owning
' object type and id, module name and storage key. One constructor reads these values from the
' child elements of an XML node, and the other takes each value directly. Neither constructor sets
' SuppressAutoCheckin.
Imports Quavitix.CERP.LibApplication
Imports Quavitix.TORNEVEL.LibSystem

Namespace Global.Quavitix.TORNEVEL.LibApplication

    ''' <summary>
    ''' Repräsentiert eine Datei im Cache
    ''' </summary>
    Public Class FileStorageCacheFile
        Public Property FileGuid As String
        Public Property FileCachedPath As String
        Public Property FileName As String
        Public Property FileHash As String
        Public Property PartitionKey As String
        Public Property ObjectType As String
        Public Property ObjectID As Integer
        ''' <summary>
        ''' These two default to DBNull.Value rather than Nothing, so an instance built from XML
        ''' that lacks the matching elements carries a database null.
        ''' </summary>
        Public Property ModuleName As Object = DBNull.Value
        Public Property FileStorageKey As Object = DBNull.Value
        Public Property SuppressAutoCheckin As Boolean = False

        ''' <summary>
        ''' Every child element is optional, and a missing one leaves its property at the default:
        ''' Nothing for the strings, 0 for ObjectID and DBNull.Value for the two Object properties.
        ''' </summary>
        Public Sub New(ByVal xmlfile As Xml.XmlNode)
            If Not xmlfile.SelectSingleNode("filename") Is Nothing Then Me.FileName = xmlfile.SelectSingleNode("filename").InnerText
            If Not xmlfile.SelectSingleNode("filecachedpath") Is Nothing Then Me.FileCachedPath = xmlfile.SelectSingleNode("filecachedpath").InnerText
            If Not xmlfile.SelectSingleNode("filehash") Is Nothing Then Me.FileHash = xmlfile.SelectSingleNode("filehash").InnerText
            If Not xmlfile.SelectSingleNode("fileguid") Is Nothing Then Me.FileGuid = xmlfile.SelectSingleNode("fileguid").InnerText
            If Not xmlfile.SelectSingleNode("partitionkey") Is Nothing Then Me.PartitionKey = xmlfile.SelectSingleNode("partitionkey").InnerText
            If Not xmlfile.SelectSingleNode("objecttype") Is Nothing Then Me.ObjectType = xmlfile.SelectSingleNode("objecttype").InnerText
            ' Conv.ToInteger gets 0 as its fallback argument; for example, <objectid>42</objectid>
            ' yields 42.
            If Not xmlfile.SelectSingleNode("objectid") Is Nothing Then Me.ObjectID = Conv.ToInteger(xmlfile.SelectSingleNode("objectid").InnerText, 0)
            ' When the element is present, the DBNull default is replaced by the Conv.ToString
            ' result, with "" passed as the fallback.
            If Not xmlfile.SelectSingleNode("modulename") Is Nothing Then Me.ModuleName = Conv.ToString(xmlfile.SelectSingleNode("modulename").InnerText, "")
            If Not xmlfile.SelectSingleNode("filestoragekey") Is Nothing Then Me.FileStorageKey = Conv.ToString(xmlfile.SelectSingleNode("filestoragekey").InnerText, "")
        End Sub

        ''' <summary>
        ''' Values are stored without checks, so callers must pass DBNull.Value themselves when
        ''' there is no module name or storage key.
        ''' </summary>
        Public Sub New(ByVal fileguid As String, ByVal filename As String, ByVal filecachedpath As String, ByVal filehash As String, ByVal partitionkey As String, ByVal objecttype As String, ByVal objectid As Integer, ByVal modulename As Object, ByVal filestoragekey As Object)
            Me.FileName = filename
            Me.FileCachedPath = filecachedpath
            Me.FileHash = filehash
            Me.FileGuid = fileguid
            Me.PartitionKey = partitionkey
            Me.ObjectType = objecttype
            Me.ObjectID = objectid
            Me.ModuleName = modulename
            Me.FileStorageKey = filestoragekey
        End Sub

    End Class

End Namespace
