''' <summary>
''' Base options tab for an add-in, with layout built by the designer's InitializeComponent. Both
''' overridable settings methods point the shared static user registry base key at the path the
''' assigned add-in's host reports, and they throw if no add-in is set.
''' </summary>
Public Class AddInOptionTabMaster

  Protected m_addin As AddInMaster

  Public Sub New()
    MyBase.New()

    'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
    InitializeComponent()

  End Sub

#Region "Properties and Methods"

  Public Property AddIn() As AddInMaster
    Get
      Return m_addin
    End Get
    Set(ByVal Value As AddInMaster)
      m_addin = Value
    End Set
  End Property

  ''' <summary>
  ''' This changes shared static state, so an override that reads the registry needs this to run
  ''' before its own reads.
  ''' </summary>
  Public Overridable Sub LoadSettings()

    If Not m_addin Is Nothing Then
      LibSystem.CERPRegistry.BaseKey_User = m_addin.Host.GetBaseRegistryUserPath()
    Else
      Throw New LibSystem.CERPException(0, "Es wurde kein Registry-Pfad für das AddIn spezifiziert.", Nothing, False)
    End If

  End Sub

  ''' <summary>
  ''' This works the same as LoadSettings, so it must run before an override writes any values.
  ''' </summary>
  Public Overridable Sub SaveSettings()

    If Not m_addin Is Nothing Then
      LibSystem.CERPRegistry.BaseKey_User = m_addin.Host.GetBaseRegistryUserPath()
    Else
      Throw New LibSystem.CERPException(0, "Es wurde kein Registry-Pfad für das AddIn spezifiziert.", Nothing, False)
    End If

  End Sub

#End Region

End Class
