Option Explicit On
Option Compare Binary

Imports CERP_Library
Imports val = CERP_Library.Validation
Imports Quavitix.CERP.LibApplication.CERP_Database

Public Class ObjectGenericBase

    Implements IDisposable, IObjectTypeInfo

    ''' <summary>Eindeutige ID des Objekts</summary>
    Protected m_id As Integer
    Protected m_isdisposed As Boolean = False

    ' Ist kein Ojekt geladen, so ist ID=0

    Public Sub InitializeDataForReferenceObject(ID As Integer)
        ' ID 0 means no object is loaded, so only such an instance may be filled lazily. Any
        ' other ID throws. Because ID is overridable, a derived ID getter decides this check.
        If Me.ID = 0 Then
            InitializeDataForReferenceObjectInternal(ID)
        Else
            Throw New InvalidOperationException("Diese Methode kann nur für Referenzobjekte aufgerufen werden")
        End If
    End Sub

    ''' <summary>
    ''' Intialisiert die Informationen eines Referenzobjekts (Lazy Initialisierung). 
    ''' Muss von einer ObjectBase Klasse überschrieben werden, falls Referenzobjekte verwendet werden sollen
    ''' </summary>
    ''' <param name="ID"></param>
    ''' <remarks>
    ''' Die Methode wird mit Flag 1 aufgerufen, sobald nicht vollständig geladene Informationen auf eine
    ''' Information dieses Objekts zugreifen.
    ''' </remarks>
    Protected Overridable Sub InitializeDataForReferenceObjectInternal(ID As Integer)

    End Sub


    Public Enum ReferenceModes

        ''' <summary>Objekt ist ein Referenzobjekt, d.h. es wurde nur der Objekttyp und die Objektklasse festgelegt. Die Informationen müssen bei Bedarf nachgeladen werden</summary>
        ObjectTypeInfo = 1

    End Enum

    ''' <summary>
    ''' Flags values can be combined. OwnUser1 Or OwnUser2 gives 3, and None (0) means neither
    ''' is set.
    ''' </summary>
    <Flags()>
    Public Enum OwnUserModeEnum
        None = 0
        OwnUser1 = 1
        OwnUser2 = 2
    End Enum

    Public Overridable Property OwnUserMode As OwnUserModeEnum = OwnUserModeEnum.None


    ''' <summary>
    ''' Declared WithEvents, so handlers marked Handles m_filestorage follow whatever instance
    ''' is assigned. It stays Nothing until a derived class sets it.
    ''' </summary>
    Protected WithEvents m_filestorage As FileStorage

    Public Overridable ReadOnly Property ID As Integer
        Get
            Return m_id
        End Get
    End Property


    Public ReadOnly Property FileStorage As FileStorage
        Get
            Return m_filestorage
        End Get
    End Property

    Private disposedValue As Boolean = False        ' So ermitteln Sie überflüssige Aufrufe

    Protected Overridable Sub Dispose(disposing As Boolean)
        ' After the first call, later calls do nothing. DisposeDataResources runs only when
        ' Dispose is called explicitly, since there is no finalizer.
        If Not Me.disposedValue Then
            If disposing Then
                DisposeDataResources()

            End If
        End If
        ' Set even when disposing is False, so a later Dispose(True) will not free the data
        ' resources.
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Muster richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode in Dispose(disposing As Boolean) oben ein.
        Dispose(True)
    End Sub
#End Region

    ''' <summary>
    ''' Hier müssen alle Ressourcen freigegeben werden, die durch das Objekt belegt wurden.
    ''' </summary>
    Protected Overridable Sub DisposeDataResources()

    End Sub

#Region "Klassenbeschreibende Eigenschaften"

    ''' <summary>
    ''' Beschreibung des Objekttyps
    ''' </summary>
    Public Overridable ReadOnly Property ObjectDescription As String Implements IObjectTypeInfo.ObjectDescription
        Get
            Return "Generisches Objekt"
        End Get
    End Property

    ''' <summary>
    ''' Icon, welches das Objekt repräsentiert
    ''' </summary>
    Public Overridable ReadOnly Property ObjectIcon As Icon Implements IObjectTypeInfo.ObjectIcon
        Get
            Return My.Resources.ico_cerp
        End Get
    End Property

    ''' <summary>
    ''' Type der Klasse, der das Objekt repräsentiert
    ''' </summary>
    Public Overridable ReadOnly Property ObjectSysType As Type Implements IObjectTypeInfo.ObjectSysType
        Get
            ' Derived types must override this, or they report ObjectGenericBase as their
            ' type.
            Return GetType(ObjectGenericBase)
        End Get
    End Property

    ''' <summary>
    ''' Der interne Name des Typs
    ''' </summary>
    Public Overridable ReadOnly Property ObjectType As String Implements IObjectTypeInfo.ObjectType
        Get
            Return "objectgeneric"
        End Get
    End Property


    ''' <summary>
    ''' Name des Typs
    ''' </summary>
    Public Overridable ReadOnly Property ObjectTypeName As String Implements IObjectTypeInfo.ObjectTypeName
        Get
            Return "ObjectGeneric"
        End Get
    End Property

    ''' <summary>
    ''' Text für das Menü für eine Neuanlage (Name des neuen Elements)
    ''' </summary>
    Public Overridable ReadOnly Property ObjectNewItemText As String Implements IObjectTypeInfo.ObjectNewItemText
        Get
            Return "Neues Objekt"
        End Get
    End Property

    ''' <summary>
    ''' Text in der ToolBox für die Neuanlage
    ''' </summary>
    Public Overridable ReadOnly Property ObjectNewTooltipText As String Implements IObjectTypeInfo.ObjectNewTooltipText
        Get
            Return ""
        End Get
    End Property

    ''' <summary>Tastenkombination für das Menü einer Neuanlage</summary>
    Public Overridable ReadOnly Property ObjectShortcut As Shortcut Implements IObjectTypeInfo.ObjectShortcut
        Get
            Return Shortcut.None
        End Get
    End Property

    ''' <summary>
    ''' Gibt True zurück, falls eine direkte Neuanlage einer Instanz dieses Objekts möglich ist.
    ''' </summary>
    Public ReadOnly Property CanCreateNew As Boolean Implements IObjectTypeInfo.CanCreateNew
        Get
            ' Not overridable, so every derived type reports True here unless it re-implements
            ' IObjectTypeInfo.
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property ObjectTypeRegistryKeyName As String Implements IObjectTypeInfo.ObjectTypeRegistryKeyName
        Get
            Return "object"
        End Get
    End Property
    ''' <summary>
    ''' Liefert den Typen der Basisklasse des aktuellen Objekts zurück
    ''' </summary>
    ''' <remarks>
    ''' Wird benötigt, um extra für ein Basis-Objekt erzeugte Tabs auch für die abgeleitet Objekte zu verwenden
    ''' </remarks>
    Public Overridable ReadOnly Property ObjectBaseType As String Implements IObjectTypeInfo.ObjectBaseType
        Get
            ' An empty string means there is no base type whose tabs should be reused.
            Return ""
        End Get
    End Property


#End Region

#Region "Eigenschaften und Methoden für Text in Activities"

    ''' <summary>
    ''' Gibt ein Datenstruktur zurück, in dem die Begriffe mit dem Beschreibungstext, 
    ''' über die in einem Text Platzhalter generiert werden kann, zurück.
    ''' </summary>
    ''' <remarks>Wird in der Activity verwendet</remarks>
    Public Function GetObjectDataForActivities() As SortedList(Of String, Activity.TextfieldData)

        ' Derived classes supply the entries by overriding OnGetObjectDataForActivities, not
        ' this method.
        Return OnGetObjectDataForActivities()

    End Function


    ''' <summary>
    ''' Ersetzt die Felder eines spezifischen Objekts, z.B. des Dokumenten name in der Dokumentklasse
    ''' </summary>
    ''' <param name="mt"></param>
    Protected Overridable Sub ReplaceMailTemplateFields(ByRef mt As EMailTemplate)

    End Sub

    ''' <summary>
    ''' Gibt ein Datenstruktur zurück, in dem die Begriffe mit dem Beschreibungstext, 
    ''' über die in einem Text Platzhalter generiert werden kann, zurück.
    ''' </summary>
    Protected Overridable Function OnGetObjectDataForActivities() As SortedList(Of String, Activity.TextfieldData)

        ' A new list is returned on every call, so a caller can add to it without changing
        ' what other callers get.
        Return New SortedList(Of String, Activity.TextfieldData)()

    End Function

#End Region

    ''' <summary>
    ''' Fügt Eigenschaften und Methoden des Objekts dem Environment der ACPL Skripts hinzu
    ''' </summary>
    ''' <param name="env"></param>
    Overridable Sub AddToACPLEnvironment(env As Quavitix.CERP.LibApplication.ACPL.Environment)

    End Sub


End Class


''' <summary>
''' Carries only a message, with no inner exception or object ID.
''' </summary>
Public Class ObjectNotFoundException
    Inherits Exception

    Public Sub New(msg As String)
        MyBase.New(msg)
    End Sub
End Class
