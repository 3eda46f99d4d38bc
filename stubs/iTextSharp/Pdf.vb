' A small stand-in for iTextSharp, written for this program: only the members the report code
' (modMisc.GeneratePDFReport and pdfPage) calls. The PDF writing is handed on to PDFsharp.
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports iTextSharp.text

Namespace iTextSharp.text.pdf

    Public Class PdfWriter
        Friend Doc As Document, Stream As Stream
        Public Property PageEvent As PdfPageEventHelper
        Public ReadOnly Property DirectContent As PdfContentByte

        Public Shared Function GetInstance(document As Document, os As Stream) As PdfWriter
            Dim w As New PdfWriter With {.Doc = document, .Stream = os, ._DirectContent = New PdfContentByte With {.Doc = document}}
            document.Writer = w
            Return w
        End Function

        ''' <summary>The current vertical position, in points from the bottom edge of the page.</summary>
        Public Function GetVerticalPosition(ensureNewLine As Boolean) As Single
            Return Doc.PageSize.Height - Doc.Y
        End Function

        ''' <summary>Nothing left to do: Document.Close has written the PDF.</summary>
        Public Sub Close()
        End Sub
    End Class

    Public Class PdfContentByte
        Friend Doc As Document
    End Class

    Public Class PdfPageEventHelper
        Public Overridable Sub OnStartPage(writer As PdfWriter, document As Document)
        End Sub
        Public Overridable Sub OnEndPage(writer As PdfWriter, document As Document)
        End Sub
    End Class

    ''' <summary>A TTF file; PDFsharp reads the font bytes through FontFiles.</summary>
    Public Class BaseFont
        Public Const IDENTITY_H As String = "Identity-H"
        Friend File As String

        Public Shared Function CreateFont(path As String, encoding As String, embedded As Boolean) As BaseFont
            FontFiles.Load(path)
            Return New BaseFont With {.File = path}
        End Function

        ' A TTF on this machine for FontFactory: DejaVu Sans or Arial where there is one.
        Friend Shared ReadOnly Property HostFile As String
            Get
                Static found As String
                If found Is Nothing Then
                    Dim all As New List(Of String)
                    For Each d In {"/usr/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
                        If d <> "" AndAlso Directory.Exists(d) Then all.AddRange(Directory.GetFiles(d, "*.ttf", SearchOption.AllDirectories))
                    Next
                    found = If(all.FirstOrDefault(Function(f) {"dejavusans.ttf", "arial.ttf"}.Contains(Path.GetFileName(f).ToLower)), all.FirstOrDefault)
                    If found Is Nothing Then Throw New FileNotFoundException("No TrueType font (*.ttf) found on this machine.")
                End If
                Return found
            End Get
        End Property
    End Class

    ' Gives PDFsharp the bytes of each font file, named by its path; bold is simulated.
    Friend Class FontFiles : Implements IFontResolver
        Private Shared ReadOnly files As New Dictionary(Of String, Byte())

        Friend Shared Sub Load(path As String)
            SyncLock files
                If Not files.ContainsKey(path) Then files(path) = IO.File.ReadAllBytes(path)
                If Not TypeOf GlobalFontSettings.FontResolver Is FontFiles Then GlobalFontSettings.FontResolver = New FontFiles
            End SyncLock
        End Sub

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Return New FontResolverInfo(familyName, isBold, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
            SyncLock files
                Return files(faceName)
            End SyncLock
        End Function
    End Class

    Public Class PdfPCell
        Friend Content As Object
        Public Property Colspan As Integer = 1
        Public Property HorizontalAlignment As Integer
        Public Property Border As Integer = Rectangle.BOX
        Public Property PaddingLeft As Single = 2
        Public Property PaddingRight As Single = 2
        Public Property PaddingTop As Single = 2
        Public Property PaddingBottom As Single = 2
        Public Sub New(phrase As Phrase)
            Content = phrase
        End Sub
        Public Sub New(image As Image)
            Content = image
        End Sub
    End Class

    ' A cell laid out in a row: its place, width, and lines of text or image size.
    Friend Class CellBox
        Friend Cell As PdfPCell, X, W, ImgW, ImgH As Double, Lines As List(Of Line)
    End Class

    Friend Class Row
        Friend ReadOnly Cells As New List(Of CellBox)
        Friend H As Double
    End Class

    ''' <summary>Columns of equal width; a last row whose cells do not fill it is left out.</summary>
    Public Class PdfPTable
        Private ReadOnly columns As Integer, cells As New List(Of PdfPCell)
        Public Property TotalWidth As Single
        Public Property HorizontalAlignment As Integer = Element.ALIGN_CENTER
        Public Property KeepTogether As Boolean

        Public Sub New(numColumns As Integer)
            columns = numColumns
        End Sub
        Public Sub AddCell(cell As PdfPCell)
            cells.Add(cell)
        End Sub
        Public Sub AddCell(phrase As Phrase)
            cells.Add(New PdfPCell(phrase))
        End Sub
        Public Sub AddCell(image As Image)
            cells.Add(New PdfPCell(image))
        End Sub
        Public Sub AddCell(text As String)
            Dim p As New Phrase
            p.Add(text)
            cells.Add(New PdfPCell(p))
        End Sub

        ''' <summary>Draws rows rowStart to rowEnd (-1: the last) at TotalWidth, with the top
        ''' edge at y points above the page bottom; returns the y of the bottom edge.</summary>
        Public Function WriteSelectedRows(rowStart As Integer, rowEnd As Integer, xPos As Single, yPos As Single, canvas As PdfContentByte) As Single
            Dim doc = canvas.Doc, top As Double = doc.PageSize.Height - yPos, rows = Me.Rows(TotalWidth, doc.G)
            For i = rowStart To If(rowEnd < 0, rows.Count - 1, rowEnd)
                top = DrawRow(rows(i), doc.G, xPos, top)
            Next
            Return doc.PageSize.Height - top
        End Function

        ' Lays the cells out in rows; an image wider than its cell is scaled down to fit.
        Friend Function Rows(width As Double, g As XGraphics) As List(Of Row)
            Dim result As New List(Of Row), r As New Row, col = 0, cw = width / columns
            For Each c In cells
                Dim b As New CellBox With {.Cell = c, .X = col * cw, .W = cw * c.Colspan}
                Dim inner = b.W - c.PaddingLeft - c.PaddingRight, h As Double
                If TypeOf c.Content Is Image Then
                    Dim img = CType(c.Content, Image), s = Math.Min(1, inner / img.ScaledWidth)
                    b.ImgW = img.ScaledWidth * s : b.ImgH = img.ScaledHeight * s : h = b.ImgH
                Else
                    b.Lines = Flow.Layout(CType(c.Content, Phrase), inner, g)
                    h = b.Lines.Sum(Function(l) l.Leading)
                End If
                r.H = Math.Max(r.H, c.PaddingTop + h + c.PaddingBottom)
                r.Cells.Add(b)
                col += c.Colspan
                If col >= columns Then result.Add(r) : r = New Row : col = 0
            Next
            Return result
        End Function

        ' Draws a row with its top at y and returns the y of its bottom.
        Friend Function DrawRow(r As Row, g As XGraphics, x As Double, y As Double) As Double
            For Each b In r.Cells
                Dim c = b.Cell, cx = x + b.X + c.PaddingLeft, inner = b.W - c.PaddingLeft - c.PaddingRight
                If c.Border <> Rectangle.NO_BORDER Then g.DrawRectangle(New XPen(XColors.Black, 0.5), x + b.X, y, b.W, r.H)
                If b.Lines Is Nothing Then
                    CType(c.Content, Image).Draw(g, cx + Flow.Offset(c.HorizontalAlignment, inner, b.ImgW), y + c.PaddingTop, b.ImgW, b.ImgH)
                Else
                    Dim ly As Double = y + c.PaddingTop
                    For Each ln In b.Lines
                        ly = Flow.DrawLine(ln, g, cx, ly, inner, c.HorizontalAlignment)
                    Next
                End If
            Next
            Return y + r.H
        End Function
    End Class

End Namespace
