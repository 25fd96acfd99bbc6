Imports System.Windows.Forms

Namespace CERP.LibControls
Partial Class PDFView
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "
    Private m_PDFHost As PDFHost
    Friend WithEvents LabelError As System.Windows.Forms.Label

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If m_isInitialized = True Then m_PDFHost.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows.Forms Form Designer
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        'Try to view Adobe PDF Reader.
        Try
            Dim readerType As Type
            readerType = Type.GetTypeFromProgID("AcroPDF.PDF")
            If readerType IsNot Nothing Then

                'Create .NET wrapper for Adobe Acrobat PDF activeX control
                'Create the wrapper area.
                m_PDFHost = New PDFView.PDFHost(readerType.GUID.ToString())
                CType(Me.m_PDFHost, System.ComponentModel.ISupportInitialize).BeginInit()
                Me.SuspendLayout()
                '
                'm_PDFHost
                '
                Me.m_PDFHost.TabIndex = 0
                Me.m_PDFHost.Visible = True
                Me.m_PDFHost.Name = "PDFHost"
                Me.m_PDFHost.Dock = System.Windows.Forms.DockStyle.Fill
                Me.Controls.Add(Me.m_PDFHost)
                CType(Me.m_PDFHost, System.ComponentModel.ISupportInitialize).EndInit()
                Me.ResumeLayout(False)
                Me.PerformLayout()

                'The PDFView is sucessfully initialized
                m_isInitialized = True
            Else
                'If the Adobe PDF reader is not available
                'Show a graceful MessageBox.
                m_isInitialized = False
                Dim NoReaderLabel As New Label
                Me.Controls.Add(NoReaderLabel)
                NoReaderLabel.AutoSize = False
                NoReaderLabel.Width = Me.Width - 40
                NoReaderLabel.Height = Me.Height - 40
                NoReaderLabel.Left = 20
                NoReaderLabel.Top = 20
                NoReaderLabel.Padding = New Windows.Forms.Padding(5)
                NoReaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
                NoReaderLabel.BackColor = System.Drawing.SystemColors.Window
                NoReaderLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                Me.BackColor = System.Drawing.SystemColors.AppWorkspace

                NoReaderLabel.Text = "Auf diesem System konnte kein kompatibler Adobe Acrobat Reader gefunden werden (Version 7.0 oder höher)."

                MsgBox(NoReaderLabel.Text)
            End If
        Catch ex As Exception
            m_isInitialized = False
            Me.ResumeLayout(False)
            MsgBox(ex.Message)
        End Try

    End Sub
#End Region

End Class

End Namespace
