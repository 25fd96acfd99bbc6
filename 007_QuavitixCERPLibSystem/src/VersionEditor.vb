''' <summary>
''' Edits a System.Version through four numeric fields and shows the result in a label. Version must
''' be set before Update is called. Update copies Version into the fields with m_isupdating set, so
''' the fields' ValueChanged handler returns early; it neither rebuilds Version nor raises
''' VersionChanged. A later user edit in any field rebuilds Version from all four fields with
''' Conv.ToInteger, refreshes the label and raises VersionChanged.
''' </summary>
Public Class VersionEditor

    Private m_isupdating As Boolean = False

    Property Version As System.Version

    Public Event VersionChanged(sender As Object, e As EventArgs)

    Public Sub Update()
        m_isupdating = True
        txtVersionMajor.Value = Version.Major
        txtVersionMinor.Value = Version.Minor
        txtVersionBuild.Value = Version.Build
        txtVersionRevision.Value = Version.Revision
        UpdateVersion()
        m_isupdating = False

    End Sub

    Private Sub txtVersion_ValueChanged(sender As Object, e As EventArgs) Handles txtVersionMajor.ValueChanged, txtVersionMinor.ValueChanged, txtVersionBuild.ValueChanged, txtVersionRevision.ValueChanged
        If m_isupdating Then Exit Sub
        UpdateVersionData()

    End Sub

    Private Sub UpdateVersionData()
        Version = New System.Version(
            Conv.ToInteger(txtVersionMajor.Value, 0),
            Conv.ToInteger(txtVersionMinor.Value, 0),
            Conv.ToInteger(txtVersionBuild.Value, 0),
            Conv.ToInteger(txtVersionRevision.Value, 0)
            )
        UpdateVersion()
        RaiseEvent VersionChanged(Me, New EventArgs)
    End Sub

    Private Sub UpdateVersion()
        lblVersion.Text = Version.ToString()

    End Sub
End Class
