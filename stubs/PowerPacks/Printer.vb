' Stand-in for PowerPacks' VB6 Printer (Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6):
' Printer, Printers and PrinterObjectConstants as src/ZG_Module.vb DumpText2Printer uses them.
' Print collects the text with the font of the moment; EndDoc prints it in pages through a
' System.Drawing.Printing.PrintDocument on the printer named. An unknown printer (or none installed)
' throws InvalidPrinterException from EndDoc.
Imports System.Drawing
Imports System.Drawing.Printing

Namespace Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6

    Public Enum PrinterObjectConstants
        vbPRORPortrait = 1
        vbPRORLandscape = 2
    End Enum

    ''' <summary>Printers: one Printer per installed printer.</summary>
    Public Module PrinterGlobals
        Public ReadOnly Property Printers As Printer()
            Get
                Dim list As New List(Of Printer)
                For Each name As String In PrinterSettings.InstalledPrinters
                    list.Add(New Printer(name))
                Next
                Return list.ToArray()
            End Get
        End Property
    End Module

    Public Class Printer
        Private Class PrintLine
            Public Text As String
            Public FontName As String
            Public FontSize As Single
            Public FontBold As Boolean
        End Class

        Private ReadOnly _deviceName As String
        Private ReadOnly _lines As New List(Of PrintLine)
        Private _nextLine As Integer = 0

        Public Property Orientation As Integer = PrinterObjectConstants.vbPRORPortrait
        Public Property RightToLeft As Boolean = False
        Public Property FontName As String = "Arial"
        Public Property FontSize As Single = 10
        Public Property FontBold As Boolean = False

        ''' <summary>The default printer.</summary>
        Public Sub New()
            Dim ps As New PrinterSettings
            _deviceName = ps.PrinterName
        End Sub

        Friend Sub New(ByVal deviceName As String)
            _deviceName = deviceName
        End Sub

        Public ReadOnly Property DeviceName As String
            Get
                Return _deviceName
            End Get
        End Property

        ''' <summary>Each call prints its values on a new line (multi-line text gives several lines).</summary>
        Public Sub Print(ParamArray args() As Object)
            Dim text As String = ""
            If args IsNot Nothing Then
                For Each a As Object In args
                    text &= If(a Is Nothing, "", a.ToString())
                Next
            End If
            For Each ln As String In text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(CChar(vbLf))
                _lines.Add(New PrintLine With {.Text = ln, .FontName = FontName, .FontSize = FontSize, .FontBold = FontBold})
            Next
        End Sub

        ''' <summary>Sends what was printed to the printer and starts a new document.</summary>
        Public Sub EndDoc()
            Dim doc As New PrintDocument
            Try
                doc.PrinterSettings.PrinterName = _deviceName
                If Not doc.PrinterSettings.IsValid Then Throw New InvalidPrinterException(doc.PrinterSettings)
                doc.DefaultPageSettings.Landscape = (Orientation = PrinterObjectConstants.vbPRORLandscape)
                _nextLine = 0
                AddHandler doc.PrintPage, AddressOf PrintPage
                doc.Print()
            Finally
                doc.Dispose()
                _lines.Clear()
            End Try
        End Sub

        Private Sub PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs)
            ' The margins, not VisibleClipBounds (Mono gives an empty one while printing).
            Dim area As RectangleF = e.MarginBounds
            Dim y As Single = area.Top
            Dim sf As New StringFormat(StringFormatFlags.NoWrap)
            If RightToLeft Then sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.DirectionRightToLeft

            Do While _nextLine < _lines.Count
                Dim ln As PrintLine = _lines(_nextLine)
                Using f As New Font(ln.FontName, If(ln.FontSize > 0, ln.FontSize, 10), If(ln.FontBold, FontStyle.Bold, FontStyle.Regular))
                    Dim h As Single = f.GetHeight(e.Graphics)
                    ' A page takes at least one line.
                    If y + h > area.Bottom AndAlso y > area.Top Then
                        e.HasMorePages = True
                        Return
                    End If
                    e.Graphics.DrawString(ln.Text, f, Brushes.Black, New RectangleF(area.Left, y, area.Width, area.Bottom - y), sf)
                    y += h
                End Using
                _nextLine += 1
            Loop
            e.HasMorePages = False
        End Sub
    End Class

End Namespace
