' Describes one updatable package by name, version and kind, and holds the list of packages it
' depends on and an optional callback that performs the update. The callback gets the package, the
' XML nodes for the action and the package, a repository path, and a status delegate for reporting
' a time, a message and a percentage. It returns whether a restart is pending.
Imports System.Xml

Public Class UpdatePackage

  ''' <summary>
  ''' These values are not contiguous, and Unknown is used when the constructor gets no type.
  ''' </summary>
  Public Enum PackageTypes
    Unknown = 0
    App = 1
    App_Database = 2
    App_Other = 11
    AddIn = 50
  End Enum

  Public Delegate Function PerformUpdateCallbackDelegate(sender As UpdatePackage, action As XmlNode, package As XmlNode, updrepositorypath As String, d As PerformUpdateStatusCallbackDelegate) As PerformUpdateResult
  Public Delegate Sub PerformUpdateStatusCallbackDelegate(dt As Date, msg As String, prc As Integer)

  Private m_version As Version
  Private m_name As String
  ''' <summary>
  ''' Each instance creates this list empty, and the read-only property returns this same list, so
  ''' callers add dependencies to it directly.
  ''' </summary>
  Private m_fixeddependencies As New List(Of UpdatePackage)
  Private m_performupdatecallback As PerformUpdateCallbackDelegate
  Private m_type As PackageTypes


  Public Property Version As Version
    Get
      Return m_version
    End Get
    Set(value As Version)
      m_version = value
    End Set
  End Property

  Public Property Name As String
    Get
      Return m_name
    End Get
    Set(value As String)
      m_name = value
    End Set
  End Property

  Public Property Type As PackageTypes
    Get
      Return m_type
    End Get
    Set(value As PackageTypes)
      m_type = value
    End Set
  End Property

  Public ReadOnly Property FixedDependencies As List(Of UpdatePackage)
    Get
      Return m_fixeddependencies
    End Get
  End Property

  Public Property PerformUpdateCallback As PerformUpdateCallbackDelegate
    Get
      Return m_performupdatecallback
    End Get
    Set(value As PerformUpdateCallbackDelegate)
      m_performupdatecallback = value
    End Set
  End Property

  ''' <summary>
  ''' Dependencies are not set here. Fill FixedDependencies after construction.
  ''' </summary>
  Public Sub New(name As String, ver As Version, Optional performupdatecallback As PerformUpdateCallbackDelegate = Nothing, Optional type As PackageTypes = PackageTypes.Unknown)
    m_name = name
    m_version = ver
    m_type = type
    m_performupdatecallback = performupdatecallback
  End Sub

  Public Structure PerformUpdateResult
    Public IsRestartPending As Boolean
    Public IsReserved As Boolean
  End Structure
End Class
