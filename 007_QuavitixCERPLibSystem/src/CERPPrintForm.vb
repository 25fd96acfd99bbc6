' Prints or previews a bitmap snapshot of a Windows Forms control, saves a form as a JPEG, reads
' assembly metadata through reflection, and defines small data-holder types for grids, legends and
' report fields. The print class works in three stages: the constructor fixes the control,
' margins, header font and orientation; Print stores zoom, centering and preview flags in fields;
' and the PrintPage handler reads those fields to draw a header, a date and the scaled control
' image. The reflection class captures the calling assembly in each public method and resolves the
' requested assembly through one shared helper. DataField turns its category enum into a display
' label whenever the label is read.
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Drawing
Imports System.Text

Public Class CERPPrintForm
     ' Form print
    Dim WithEvents Doc As New PrintDocument
    ''' <summary>
    ''' Bound to Doc in the constructor, so the preview renders pages by raising Doc.PrintPage. Its
    ''' Load handler maximizes the window.
    ''' </summary>
    Dim WithEvents PrnPreview As New PrintPreviewDialog
    ' Muss das Formular sein, das ausgedruckt werden soll
    Dim m_Frm As Control

    ' Seiteneinstellungen
    Dim m_LeftMargin, m_TopMargin As Single
    ''' <summary>
    ''' A header that is Nothing or empty suppresses both the header text and the date, and leaves
    ''' no vertical space above the image.
    ''' </summary>
    Dim m_Header As String
    ''' <summary>
    ''' Zoom as a percentage of the control's pixel size: 100 draws it 1:1 and 50 halves each side.
    ''' It is ignored when auto zoom has to shrink the image.
    ''' </summary>
    Dim m_Zoom As Single
    ''' <summary>
    ''' When True, the image is shrunk to fit the page, but never enlarged.
    ''' </summary>
    Dim m_AutoZoom As Boolean = True
    ''' <summary>
    ''' In preview mode the printer's hard margins are not subtracted, because the preview origin is
    ''' the paper corner.
    ''' </summary>
    Dim m_Preview As Boolean
    Dim m_FontName As String
    Dim m_FontSize As Integer
    Dim m_FontBold As Boolean
    ''' <summary>
    ''' When True, the image is centered on the page width instead of starting at the left margin.
    ''' </summary>
    Dim m_ImageHorizontalCenter As Boolean
    ''' <summary>
    ''' Margins are given in millimetres. They are kept in hundredths of an inch so they match
    ''' GraphicsUnit.Display and PageSettings.Bounds on a printer.
    ''' </summary>
    Public Sub New(ByVal mFrm As Control, _
                   Optional ByVal mLeftMargin As Single = 20, _
                   Optional ByVal mTopMargin As Single = 30, _
                   Optional ByVal mLandscape As Boolean = False, _
                   Optional ByVal mHeader As String = Nothing, _
                   Optional ByVal mHeaderFontName As String = "Arial", _
                   Optional ByVal mHeaderFontSize As Integer = 10, _
                   Optional ByVal mHeaderFontBold As Boolean = True, _
                   Optional ByVal mDocName As String = "Form")

        m_Frm = mFrm

        ' Dividing by 0.254 converts millimetres to hundredths of an inch: the default 20 mm
        ' becomes about 78.7 and 30 mm becomes about 118.1.
        m_LeftMargin = mLeftMargin / 0.254
        m_TopMargin = mTopMargin / 0.254
        m_Header = mHeader
        m_FontName = mHeaderFontName
        m_FontSize = mHeaderFontSize
        m_FontBold = mHeaderFontBold

        Doc.DefaultPageSettings.Landscape = mLandscape
        Doc.DocumentName = mDocName
        ' Without this assignment the preview dialog would have no document to render.
        Me.PrnPreview.Document = Me.Doc
    End Sub
    ''' <summary>
    ''' PrinterName is cleared first, so a cancelled dialog leaves it empty and returns False. On OK
    ''' it receives the chosen printer's name and the function returns True.
    ''' </summary>
    Public Shared Function PrinterFind(ByRef PrinterName As String) As Boolean
        PrinterName = ""
        Using PrinterFrm As New PrintDialog
            ' Requests the newer Windows print dialog style instead of the legacy one.
            PrinterFrm.UseEXDialog = True
            Dim Dlg As DialogResult = PrinterFrm.ShowDialog()
            If Dlg = DialogResult.Cancel Then Return False

            PrinterName = PrinterFrm.PrinterSettings.PrinterName
            Return True
        End Using
    End Function

    ''' <summary>
    ''' The arguments are copied into fields because Doc_PrintPage runs later, from the print or
    ''' preview pipeline, and can only read instance state.
    ''' </summary>
    Public Sub Print(Optional ByVal mZoom As Single = 100, _
                     Optional ByVal mZoomAutomatic As Boolean = True, _
                     Optional ByVal mImageHorizontalCenter As Boolean = True, _
                     Optional ByVal AsPreview As Boolean = False, _
                     Optional ByVal PrinterName As String = Nothing)

        m_Preview = AsPreview
        m_Zoom = mZoom
        m_AutoZoom = mZoomAutomatic
        m_ImageHorizontalCenter = mImageHorizontalCenter

        ' Nothing or an empty name keeps the document's current, normally the default, printer.
        If Not String.IsNullOrEmpty(PrinterName) Then Doc.PrinterSettings.PrinterName = PrinterName

        PrnPreview.UseAntiAlias = True
        If AsPreview Then
            PrnPreview.ShowIcon = False
            ' These initial bounds only apply briefly, because PrnPreview_Load maximizes the
            ' window when it opens.
            PrnPreview.SetDesktopBounds(100, 100, 200, 200)
            ' Modal call: it returns only after the user closes the preview. Printing from the
            ' preview raises PrintPage again.
            PrnPreview.ShowDialog()
        Else
            Doc.Print()
        End If
    End Sub
    ''' <summary>
    ''' Captures the whole form, including its border, at its outer size. Ratio is passed as the
    ''' JPEG quality, where 85 is the default. Any failure is shown in a message box and not
    ''' rethrown, so the caller cannot tell whether the file was written.
    ''' </summary>
    Public Sub SaveAsJpg(ByVal mFrm As Form, ByVal Filename As String, Optional ByVal Ratio As Integer = 85)
        ' Speichern als Bitmap
        Dim Rec As Rectangle
        Try

            Using bmp As New Bitmap(mFrm.Width, mFrm.Height)
                ' Rec keeps its default location of 0,0, so the capture fills the bitmap from its
                ' top-left corner.
                Rec.Size = mFrm.Size
                mFrm.DrawToBitmap(bmp, Rec)

                ' Als JPG speichern
                Dim Encoder As System.Drawing.Imaging.EncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
                ' The quality encoder parameter takes a 64-bit value, which is why Ratio is
                ' widened with CLng.
                Encoder.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(Ratio))
                ' Looks up the JPEG codec, because Bitmap.Save needs an ImageCodecInfo when
                ' encoder parameters are passed.
                Dim myImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo = Me.GetEncoderInfo("image/jpeg")

                bmp.Save(Filename, myImageCodecInfo, Encoder)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Scans the installed image encoders in order and returns the first one whose MimeType equals
    ''' the argument exactly.
    ''' </summary>
    Private Function GetEncoderInfo(ByVal mimeType As String) As System.Drawing.Imaging.ImageCodecInfo
        Dim j As Integer
        Dim Encoders As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        j = 0
        Do While j <= Encoders.Length
            If Encoders(j).MimeType = mimeType Then
                Return Encoders(j)
            End If
            j += 1
        Loop
        Return Nothing
    End Function
    ''' <summary>
    ''' Runs each time the preview opens. A zoom of 1 with auto zoom off shows the page at 100%
    ''' instead of fitted to the window.
    ''' </summary>
    Private Sub PrnPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrnPreview.Load
        PrnPreview.WindowState = FormWindowState.Maximized
        PrnPreview.PrintPreviewControl.Zoom = 1
        PrnPreview.PrintPreviewControl.AutoZoom = False
    End Sub
    ''' <summary>
    ''' Draws exactly one page, because HasMorePages is never set and it defaults to False. The page
    ''' holds the optional header with a right-aligned date, then a snapshot of m_Frm scaled and
    ''' placed using the fields set by the constructor and Print.
    ''' </summary>
    Private Sub Doc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Doc.PrintPage
        Dim g As Graphics = e.Graphics
        ' On a printer, Display units are hundredths of an inch, the same unit as the stored
        ' margins and the page bounds.
        g.PageUnit = GraphicsUnit.Display

        ' Apply page settings
        Dim LeftMargin As Single = Doc.DefaultPageSettings.HardMarginX
        Dim TopMargin As Single = Doc.DefaultPageSettings.HardMarginY
        ' A printer's graphics origin sits at the hard margin, so it is subtracted to measure
        ' positions from the paper edge. The preview origin is already the paper corner.
        If m_Preview Then
            LeftMargin = 0
            TopMargin = 0
        End If
        ' Bounds reflects the Landscape setting from the constructor, so width and height swap for
        ' landscape pages.
        Dim PageRec As Rectangle = Doc.DefaultPageSettings.Bounds

        ' Font "Arial"
        Dim FntStyle As FontStyle
        ' FntStyle starts as Regular (zero), so only the bold flag changes it.
        If m_FontBold Then FntStyle = FontStyle.Bold

        Using Fnt As New Font(m_FontName, m_FontSize, FntStyle)

            ' Header drucken
            Dim Sz As Single = 0
            ' Sz stays 0 without a header, and the image then starts directly at the top margin.
            If Not String.IsNullOrEmpty(m_Header) Then
                ' Text drucken
                g.DrawString(m_Header, _
                             Fnt, _
                             System.Drawing.Brushes.Black, _
                             m_LeftMargin - LeftMargin, _
                             m_TopMargin - TopMargin)

                ' Reserves the height of three text lines below the top margin, so the image is
                ' drawn under the header and date.
                Sz = g.MeasureString("x", Fnt).Height * 3

                Dim LinkeKante As Single

                ' Datum
                Dim Datum As String = DateTime.Now.ToString("dd.MM.yyyy")
                ' Right-aligns the date. For example, with an A4 portrait width of 827, a date 70
                ' wide and a left margin of 78.7, it is drawn at 827 − 70 − 78.7 = 678.3, minus
                ' the hard margin.
                LinkeKante = PageRec.Width - g.MeasureString(Datum, Fnt).Width
                g.DrawString(Datum, _
                                     Fnt, _
                                     System.Drawing.Brushes.Black, _
                                     LinkeKante - m_LeftMargin - LeftMargin, _
                                     m_TopMargin - TopMargin)

            End If


            ' Snapshots the control's current appearance at its size in pixels. A fresh capture is
            ' made for every page render, including each preview refresh.
            Using bmp As New Bitmap(m_Frm.Width, m_Frm.Height)
                Dim Rec As Rectangle
                Rec.Size = m_Frm.Size
                m_Frm.DrawToBitmap(bmp, Rec)

                ' Starts from the requested percentage: with m_Zoom 50, an 800×600 control becomes
                ' 400×300.
                Dim Width As Single = bmp.Width * (m_Zoom / 100)
                Dim Height As Single = bmp.Height * (m_Zoom / 100)
                If m_AutoZoom Then
                    Dim mZoom As Single = 0
                    ' The usable width subtracts the left margin on both sides, so the right
                    ' margin equals the left one.
                    Dim CheckWidth As Single = PageRec.Width - (m_LeftMargin * 2)
                    ' mZoom stays 0 when the image already fits, and 0 means no shrinking is
                    ' needed.
                    If Width > CheckWidth Then mZoom = CheckWidth / bmp.Width

                    ' The usable height is the page height minus the top margin, minus the header
                    ' space, minus a fixed 50-unit reserve at the bottom.
                    Dim CheckHeight As Single = PageRec.Height - m_TopMargin - Sz - 50
                    If Height > CheckHeight Then
                        ' Keeps the smaller of the width and height factors, so the image fits
                        ' both ways and keeps its aspect ratio.
                        If mZoom = 0 Or (CheckHeight / bmp.Height) < mZoom Then
                            mZoom = CheckHeight / bmp.Height
                        End If
                    End If

                    ' The fitted factor is an absolute fraction of the bitmap size and replaces
                    ' m_Zoom. For example, a 1000×1400 bitmap on A4 portrait without a header
                    ' gives width factor 669.5/1000 = 0.6695 and height factor 1000.9/1400 ≈
                    ' 0.715. The code keeps 0.6695 and subtracts 0.02, giving 0.6495, so the image
                    ' is drawn at about 649.5×909.3.
                    If mZoom > 0 Then
                        ' Rundungsfehler aufheben
                        mZoom = mZoom - 0.02
                        Width = bmp.Width * mZoom
                        Height = bmp.Height * mZoom
                    End If
                End If

                ' Soll das Bild horizontal zentriert dargestellt werden?
                Dim Left As Single = m_LeftMargin - LeftMargin
                ' Centering ignores the left margin: (827 − 649.5) / 2 = 88.75, minus the hard
                ' margin.
                If m_ImageHorizontalCenter Then

                    Left = (PageRec.Width - Width) / 2 - LeftMargin

                End If
                ' Draws the image at the top margin, pushed down by the header space Sz. Width and
                ' Height stretch the image to the computed size.
                g.DrawImage(bmp, _
                            Left, _
                            m_TopMargin - TopMargin + Sz, _
                            Width, _
                            Height)

            End Using
        End Using
    End Sub

End Class


Public Class CERPReflection
    Enum AssemblyTypes
        ExecutingAssembly = 1
        CallingAssembly = 2
        EntryAssembly = 3
    End Enum

    ''' <summary>
    ''' Values outside the enum fall back to the executing assembly, which is the assembly
    ''' containing this class.
    ''' </summary>
    Private Shared Function GetAssembly(ByVal type As AssemblyTypes) As System.Reflection.Assembly
        Select Case type
            Case AssemblyTypes.ExecutingAssembly
                Return System.Reflection.Assembly.GetExecutingAssembly()
            Case AssemblyTypes.EntryAssembly
                Return System.Reflection.Assembly.GetEntryAssembly()
            Case AssemblyTypes.CallingAssembly
                Return System.Reflection.Assembly.GetCallingAssembly()
            Case Else
                Return System.Reflection.Assembly.GetExecutingAssembly()
        End Select
    End Function

    ''' <summary>
    ''' Swaps in the caller captured by the public method for CallingAssembly. A GetCallingAssembly
    ''' call made here would only see this class's own frames.
    ''' </summary>
    Private Shared Function GetAssembly(ByVal type As AssemblyTypes, ByVal caller As System.Reflection.Assembly) As System.Reflection.Assembly
        If type = AssemblyTypes.CallingAssembly Then Return caller
        Return GetAssembly(type)
    End Function


    ''' <summary>
    ''' NoInlining keeps this method as a real stack frame, so GetCallingAssembly inside it reports
    ''' the assembly that called it.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyName(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        ' GetName().Name is the simple assembly name, without version or culture.
        Return assembly.GetName.Name
    End Function

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyProductName(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        ' The attribute instance is built only to get its Type. The first matching attribute's
        ' Product is returned, or an empty string when the attribute is absent.
        Dim ProductAttr As New System.Reflection.AssemblyProductAttribute("")
        Dim attributes() As Object = assembly.GetCustomAttributes(ProductAttr.GetType(), False)
        If (Not attributes Is Nothing) AndAlso (attributes.Length > 0) Then
            Return CType(attributes(0), System.Reflection.AssemblyProductAttribute).Product.ToString()
        Else
            Return ""

        End If
    End Function

    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyCompanyName(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        ' Same lookup as the product name, but for AssemblyCompanyAttribute. It returns an empty
        ' string when the attribute is absent.
        Dim CompanyAttr As New System.Reflection.AssemblyCompanyAttribute("")
        Dim attributes() As Object = assembly.GetCustomAttributes(CompanyAttr.GetType(), False)
        If (Not attributes Is Nothing) AndAlso (attributes.Length > 0) Then
            Return CType(attributes(0), System.Reflection.AssemblyCompanyAttribute).Company.ToString()
        Else
            Return ""

        End If
    End Function

    ''' <summary>
    ''' GetEntryAssembly can return Nothing, for example when the process was started by unmanaged
    ''' code. In that case the product version of the process's main module file is used instead.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyVersion(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        If IsNothing(assembly) Then
            Return System.Diagnostics.Process.GetCurrentProcess.MainModule.FileVersionInfo.ProductVersion
        Else
            Return assembly.GetName.Version.Major & "." & assembly.GetName.Version.Minor & "." & assembly.GetName.Version.Build
        End If
    End Function

    ''' <summary>
    ''' Falls back to the main module's ProductName when no assembly resolves. Otherwise it returns
    ''' the AssemblyTitle, or an empty string when the attribute is absent.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyTitle(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        If IsNothing(assembly) Then
            Return System.Diagnostics.Process.GetCurrentProcess.MainModule.FileVersionInfo.ProductName
        Else
            Dim TitleAttr As New System.Reflection.AssemblyTitleAttribute("")
            Dim attributes() As Object = assembly.GetCustomAttributes(TitleAttr.GetType(), False)
            If (Not attributes Is Nothing) AndAlso (attributes.Length > 0) Then
                Return CType(attributes(0), System.Reflection.AssemblyTitleAttribute).Title.ToString()
            Else
                Return ""

            End If
        End If
    End Function

    ''' <summary>
    ''' Returns the first AssemblyCopyright value, or an empty string when the attribute is absent.
    ''' </summary>
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)> Public Shared Function GetAssemblyCopyright(ByVal type As AssemblyTypes) As String
        Dim assembly As System.Reflection.Assembly = GetAssembly(type, System.Reflection.Assembly.GetCallingAssembly())
        Dim CopyrightAttr As New System.Reflection.AssemblyCopyrightAttribute("")
        Dim attributes() As Object = assembly.GetCustomAttributes(CopyrightAttr.GetType(), False)
        If (Not attributes Is Nothing) AndAlso (attributes.Length > 0) Then
            Return CType(attributes(0), System.Reflection.AssemblyCopyrightAttribute).Copyright.ToString()
        Else
            Return ""

        End If
    End Function
End Class


''' <summary>
''' Outer container that only groups the nested data types under one name.
''' </summary>
Public Class DataClasses
''' <summary>
''' Describes one Janus GridEX column: its key, caption, width, visibility, default value, format
''' string and binding mode. All fields are set once in the constructor and never change.
''' </summary>
Public Class ColumnPair
    Private ReadOnly m_columnKey As String
    Private ReadOnly m_columnDisplayName As String
    Private ReadOnly m_width As Integer
    Private ReadOnly m_isVisible As Boolean
    Private ReadOnly m_defaultValue As String
    Private ReadOnly m_columnFormatString As String
    Private ReadOnly m_EditType As Janus.Windows.GridEX.EditType
    Private ReadOnly m_boundMode As Janus.Windows.GridEX.ColumnBoundMode
    ''' <summary>
    ''' autoValue is stored as the column's DefaultValue. A width of 0 and an empty format string
    ''' are the defaults when those arguments are omitted.
    ''' </summary>
    Public Sub New(ByVal columnKey As String, ByVal columnDisplayName As String, _
                   Optional ByVal width As Integer = 0, Optional ByVal columnFormatString As String = "", Optional ByVal editType As Janus.Windows.GridEX.EditType = Janus.Windows.GridEX.EditType.NoEdit, Optional ByVal isVisible As Boolean = True, Optional ByVal autoValue As String = "", Optional ByVal boundmode As Janus.Windows.GridEX.ColumnBoundMode = Janus.Windows.GridEX.ColumnBoundMode.AutoDetect)
        m_columnDisplayName = columnDisplayName
        m_columnKey = columnKey
        m_width = width
        m_isVisible = isVisible
        m_defaultValue = autoValue
        m_boundMode = boundmode
        m_EditType = editType
        m_columnFormatString = columnFormatString
    End Sub

    Public ReadOnly Property Width() As Integer
        Get
            Return m_width
        End Get
    End Property

    Public ReadOnly Property ColumnKey() As String
        Get
            Return m_columnKey
        End Get
    End Property
    Public ReadOnly Property ColumnDisplayName() As String
        Get
            Return m_columnDisplayName
        End Get
    End Property
    Public ReadOnly Property IsVisible() As Boolean
        Get
            Return m_isVisible
        End Get
    End Property
    Public ReadOnly Property DefaultValue() As String
        Get
            Return m_defaultValue
        End Get
    End Property
    Public ReadOnly Property BoundMode() As Janus.Windows.GridEX.ColumnBoundMode
        Get
            Return m_boundMode
        End Get
    End Property
    Public ReadOnly Property ColumnFormatString() As String
        Get
            Return m_columnFormatString
        End Get
    End Property
End Class

''' <summary>
''' Pairs a numeric ID with an object-type string. Unlike the other holders, both values can be
''' changed after construction.
''' </summary>
Public Class ObjectData
    Private m_id As Integer
    Private m_objecttype As String
    Public Sub New(ByVal id As Integer, ByVal objecttype As String)
        m_id = id
        m_objecttype = objecttype
    End Sub
    Public Property ID() As Integer
        Get
            Return m_id
        End Get
        Set(ByVal value As Integer)
            m_id = value
        End Set
    End Property
    Public Property Objecttype() As String
        Get
            Return m_objecttype
        End Get
        Set(ByVal value As String)
            m_objecttype = value
        End Set
    End Property
End Class

''' <summary>
''' Couples a color value, stored as an Integer, with its legend text. Both are fixed at
''' construction.
''' </summary>
Public Class ColorLegend
    Private ReadOnly m_color As Integer
    Private ReadOnly m_text As String
    Public Sub New(ByVal color As Integer, ByVal text As String)
        m_color = color
        m_text = text
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return m_text
        End Get
    End Property

    Public ReadOnly Property Color() As Integer
        Get
            Return m_color
        End Get
    End Property
End Class


''' <summary>
''' Immutable row and column index pair that identifies one grid cell.
''' </summary>
Public Class GridCell
    Private ReadOnly m_rowIndex As Integer
    Private ReadOnly m_colIndex As Integer
    Public Sub New(ByVal rowIndex As Integer, ByVal colIndex As Integer)
        m_rowIndex = rowIndex
        m_colIndex = colIndex
    End Sub

    Public ReadOnly Property RowIndex() As Integer
        Get
            Return m_rowIndex
        End Get
    End Property

    Public ReadOnly Property ColIndex() As Integer
        Get
            Return m_colIndex
        End Get
    End Property
End Class

''' <summary>
''' Datenfeld
''' Wird im Report zur Feldauswahl angezeigt.
''' </summary>
Public Class DataField

    Private m_fieldname As String
    Private m_fieldnameDescription As String
    ''' <summary>
    ''' The empty-string initializer is always overwritten by the constructor, since ReadOnly fields
    ''' may be set there.
    ''' </summary>
    Private ReadOnly m_fieldvalue As String = ""
    Private ReadOnly m_groupKey As GroupKeyEnum

    ''' <summary>
    ''' Maps each category to a German display label. StaffAnticipatedPayment and None have no Case,
    ''' so they keep the initial no_category resource string, the same label General gets.
    ''' </summary>
    Private Function ParseEnumToString(ByVal groupKeyEnum As GroupKeyEnum) As String
        Dim res As String = My.Resources.GlobalStrings.no_category

        Select Case groupKeyEnum
            Case GroupKeyEnum.General
                res = My.Resources.GlobalStrings.no_category
            Case GroupKeyEnum.Assignment
                res = "Vorlagentyp Überlassungsvertrag"
            Case GroupKeyEnum.Letter
                res = "Vorlagentyp Brief"
            Case GroupKeyEnum.AssignmentClient
                res = "Einsatz Kundendaten"
            Case GroupKeyEnum.Calculation
                res = "Branchentariferhöhung"
            Case GroupKeyEnum.Campaign
                res = My.Resources.GlobalStrings.campaign
            Case GroupKeyEnum.AssignmentClientWages
                res = "Einsatz Kundendaten Gehalt"
            Case GroupKeyEnum.ApplicantApplication
                res = "Person Bewerbung"
            Case GroupKeyEnum.AssignmentBreakRules
                res = "Einsatz Pausenberechnung"
            Case GroupKeyEnum.AssignmentContract
                res = "Einsatz Vertragsdaten"
            Case GroupKeyEnum.AssignmentAccidentReport
                res = "Einsatz Unfallbericht"
            Case GroupKeyEnum.AssignmentStaff
                res = "Einsatz Mitarbeiterdaten"
            Case GroupKeyEnum.AssignmentStaffWages
                res = "Einsatz Mitarbeiter Gehalt"
            Case GroupKeyEnum.Workplace
                res = "Arbeitsplatz"
            Case GroupKeyEnum.Qualification
                res = "Vorlagentyp Fachfragebogen"
            Case GroupKeyEnum.StaffAwayTime
                res = "Person Fehlzeit"
            Case GroupKeyEnum.StaffContract
                res = "Vorlagentyp Mitarbeitervertrag"
            Case GroupKeyEnum.StaffContractWages
                res = "Vorlagentyp Mitarbeitervertrag (Gehalt)"
            Case GroupKeyEnum.System
                res = "Systemfelder"
            Case GroupKeyEnum.Insurance
                res = "Person Versicherung"
            Case GroupKeyEnum.InsuranceDetail
                res = "Versicherungsdetails"
            Case GroupKeyEnum.InsurancePolicyHolder
                res = "Versicherungsnehmer"
            Case GroupKeyEnum.InsuranceCoorporation
                res = "Versicherungsgesellschaft"
            Case GroupKeyEnum.Corporation
                res = "Gesellschaft"
            Case GroupKeyEnum.PersonGeneral
                res = "Person Allgemeine Daten"
            Case GroupKeyEnum.PersonBank
                res = "Person Bankinformationen"
            Case GroupKeyEnum.Tax
                res = "Person Steuer"
            Case GroupKeyEnum.OrganisationGeneral
                res = "Organisation Allgemeine Daten"
            Case GroupKeyEnum.OrganisationContactPerson
                res = "Organisation Kontaktperson"
            Case GroupKeyEnum.ClientGeneral
                res = "Kunde Allgemein"
            Case GroupKeyEnum.ClientOpportunity
                res = "Verkaufschance"
            Case GroupKeyEnum.ClientOpportunityCalculation
                res = "Verkaufschance Kalkulation"
            Case GroupKeyEnum.ClientOpportunityWages
                res = "Verkaufschance Kunde"
            Case GroupKeyEnum.OrganisationBank
                res = "Organisation Bankinformationen"
            Case GroupKeyEnum.Accounting
                res = "Rechnung"
        End Select

        Return res
    End Function

    ''' <summary>
    ''' Konstruktor
    ''' </summary>
    ''' <param name="fieldname">Feldname</param>
    ''' <param name="fieldvalue">Feldwert für den Bericht</param>
    ''' <param name="fieldnameDescription">Feldname Anzeige</param>
    ''' <param name="groupKeyIdentifier">Kategoriename</param>
    Public Sub New(ByVal fieldname As String, ByVal fieldvalue As String, ByVal fieldnameDescription As String, ByVal groupKeyIdentifier As GroupKeyEnum)
        m_fieldname = fieldname
        m_fieldnameDescription = fieldnameDescription
        m_groupKey = groupKeyIdentifier
        m_fieldvalue = fieldvalue
    End Sub

    Public Property Fieldname() As String
        Get
            Return m_fieldname
        End Get
        Set(ByVal value As String)
            m_fieldname = value
        End Set
    End Property

    Public Property FieldnameDescription() As String
        Get
            Return m_fieldnameDescription
        End Get
        Set(ByVal value As String)
            m_fieldnameDescription = value
        End Set
    End Property

    ''' <summary>
    ''' The label is recomputed from the enum on every read, so callers see the text and never the
    ''' enum value.
    ''' </summary>
    Public ReadOnly Property GroupKey() As String
        Get
            Return ParseEnumToString(m_groupKey)
        End Get
    End Property

    Public ReadOnly Property Fieldvalue() As String
        Get
            Return m_fieldvalue
        End Get
    End Property

    ''' <summary>
    ''' Bankverbindung
    ''' </summary>
    Public Class BankAccount

        ''' <summary>
        ''' The fields are Protected, so derived classes can set them directly without the
        ''' properties.
        ''' </summary>
        Protected m_bic As String
        Protected m_blz As String
        Protected m_bank As String
        Protected m_iban As String
        Protected m_accountnr As String

        Public Property BIC() As String
            Get
                Return m_bic
            End Get
            Set(ByVal value As String)
                m_bic = value
            End Set
        End Property

        Public Property BLZ() As String
            Get
                Return m_blz
            End Get
            Set(ByVal value As String)
                m_blz = value
            End Set
        End Property

        Public Property Bank() As String
            Get
                Return m_bank
            End Get
            Set(ByVal value As String)
                m_bank = value
            End Set
        End Property


        Public Property IBAN() As String
            Get
                Return m_iban
            End Get
            Set(ByVal value As String)
                m_iban = value
            End Set
        End Property

        ''' <summary>
        ''' Gets or sets the account number stored in m_accountnr.
        ''' </summary>
        Public Property AccoutnNr() As String
            Get
                Return m_accountnr
            End Get
            Set(ByVal value As String)
                m_accountnr = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' No explicit values are given, so members are numbered from 0 in declaration order: General
    ''' is 0 and None is last.
    ''' </summary>
    Public Enum GroupKeyEnum
        General
        PersonGeneral
        PersonBank
        OrganisationBank
        OrganisationGeneral
        OrganisationContactPerson
        Calculation
        Campaign
        ClientGeneral
        ClientOpportunity
        ClientOpportunityCalculation
        ClientOpportunityWages
        Corporation
        ApplicantApplication
        Assignment
        AssignmentClient
        AssignmentStaff
        AssignmentClientWages
        AssignmentBreakRules
        AssignmentContract
        AssignmentStaffWages
        AssignmentAccidentReport
        Qualification
        Letter
        StaffAwayTime
        StaffContract
        StaffContractWages
        StaffAnticipatedPayment
        Insurance
        InsuranceDetail
        InsurancePolicyHolder
        InsuranceCoorporation
        Tax
        System
        Workplace
        Accounting
        None
    End Enum

End Class
End Class
