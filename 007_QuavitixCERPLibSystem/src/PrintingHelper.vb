Imports System.Drawing.Printing

''' <summary>
''' Hilfsfunktionen für den Druck: Papiergröße und Seitenlayout in der Einheit der Graphics.
''' </summary>
Public Class PrintingHelper

    Public Enum SupportedGraphicsUnits
        Display = 1
        Millimeter = 2
    End Enum

    ''' <summary>
    ''' Seitenränder und bedruckbare Fläche in der gewählten Einheit.
    ''' </summary>
    Public Structure PageLayoutData
        Public MarginLeft As Single
        Public MarginTop As Single
        Public PageWidth As Single
        Public PageHeight As Single
        Public OneMillimeter As Single
    End Structure

    ''' <summary>
    ''' Papiergröße des Dokuments in Millimetern (Querformat berücksichtigt).
    ''' </summary>
    Public Shared Function GetPaperSizeInMillimeters(pd As PrintDocument) As Size
        Dim ps As PaperSize = pd.DefaultPageSettings.PaperSize
        Dim w As Integer = CInt(ps.Width * 0.254), h As Integer = CInt(ps.Height * 0.254)
        If pd.DefaultPageSettings.Landscape Then Return New Size(h, w)
        Return New Size(w, h)
    End Function

    Public Shared Function GetPageLayoutData(pd As PrintDocument, unit As SupportedGraphicsUnits) As PageLayoutData
        Dim pld As New PageLayoutData
        ' Seiteneinstellungen sind in 1/100 Zoll (= Display-Einheiten beim Druck)
        Dim f As Single = If(unit = SupportedGraphicsUnits.Millimeter, 0.254F, 1.0F)
        Dim s As PageSettings = pd.DefaultPageSettings
        Dim b As Rectangle = s.Bounds
        pld.OneMillimeter = If(unit = SupportedGraphicsUnits.Millimeter, 1.0F, 1 / 0.254F)
        pld.MarginLeft = s.Margins.Left * f
        pld.MarginTop = s.Margins.Top * f
        pld.PageWidth = (b.Width - s.Margins.Left - s.Margins.Right) * f
        pld.PageHeight = (b.Height - s.Margins.Top - s.Margins.Bottom) * f
        Return pld
    End Function

End Class
