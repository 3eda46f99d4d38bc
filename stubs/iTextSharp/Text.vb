' A small stand-in for iTextSharp, written for this program: only the members the report code
' (modMisc.GeneratePDFReport and pdfPage) calls. The PDF writing is handed on to PDFsharp.
' Text, tables and images flow from the top margin down and go on to a new page when the
' space above the bottom margin runs out.
Imports System.IO
Imports System.Text.RegularExpressions
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf
Imports iTextSharp.text.pdf

Namespace iTextSharp.text

    Public Class Element
        Public Const ALIGN_CENTER As Integer = 1, ALIGN_RIGHT As Integer = 2
    End Class

    Public Class Rectangle
        Public Const NO_BORDER As Integer = 0, BOX As Integer = 15
        Public ReadOnly Property Width As Single
        Public ReadOnly Property Height As Single
        Public Sub New(width As Single, height As Single)
            Me.Width = width : Me.Height = height
        End Sub
    End Class

    Public Class PageSize
        Public Shared ReadOnly LETTER As New Rectangle(612, 792)
    End Class

    Public Class BaseColor
        Public Shared ReadOnly BLACK As New BaseColor(0, 0, 0), WHITE As New BaseColor(255, 255, 255)
        Friend ReadOnly R, G, B As Integer
        Public Sub New(red As Integer, green As Integer, blue As Integer)
            R = red : G = green : B = blue
        End Sub
    End Class

    Public Class Font
        Public Const NORMAL As Integer = 0, BOLD As Integer = 1
        Friend ReadOnly XFont As XFont, Brush As XBrush, Size As Double
        Public Sub New(bf As BaseFont, size As Single, style As Integer, color As BaseColor)
            Me.Size = size
            XFont = New XFont(bf.File, size, If((style And BOLD) <> 0, XFontStyleEx.Bold, XFontStyleEx.Regular), New XPdfFontOptions(PdfFontEncoding.Unicode))
            Brush = New XSolidBrush(XColor.FromArgb(color.R, color.G, color.B))
        End Sub
    End Class

    ''' <summary>Any font name gives the machine's TTF found by BaseFont.HostFile (DejaVu Sans here).</summary>
    Public Class FontFactory
        Public Shared Function GetFont(name As String, size As Single) As Font
            Return GetFont(name, size, Font.NORMAL, BaseColor.BLACK)
        End Function
        Public Shared Function GetFont(name As String, size As Single, style As Integer, color As BaseColor) As Font
            Return New Font(BaseFont.CreateFont(BaseFont.HostFile, BaseFont.IDENTITY_H, False), size, style, color)
        End Function
    End Class

    Public Class Chunk
        Friend ReadOnly Text As String, Font As Font, Rise As Double
        Public Sub New(text As String, Optional font As Font = Nothing)
            Me.Text = text : Me.Font = font
        End Sub
        Private Sub New(c As Chunk, rise As Double)
            Text = c.Text : Font = c.Font : Me.Rise = rise
        End Sub
        ''' <summary>Raises (positive) or lowers (negative) the text by the given points.</summary>
        Public Function SetTextRise(rise As Single) As Chunk
            ' Unlike iTextSharp, where SetTextRise changes this chunk and returns it, this returns
            ' a new chunk and leaves this one without the rise, so a caller that ignores the
            ' return value gets no rise.
            Return New Chunk(Me, rise)
        End Function
    End Class

    Public Class Phrase
        Friend ReadOnly Chunks As New List(Of Chunk)
        Friend Font As Font
        Public Sub Add(c As Chunk)
            Chunks.Add(c)
        End Sub
        Public Sub Add(s As String)
            Chunks.Add(New Chunk(s, Font))
        End Sub
    End Class

    Public Class Paragraph : Inherits Phrase
        Public Property Alignment As Integer
        Public Sub New()
        End Sub
        Public Sub New(text As String, font As Font)
            Me.Font = font
            Add(text)
        End Sub
    End Class

    Public Class Image
        Friend ReadOnly Png As Byte(), W, H As Double
        Private sx As Double = 1, sy As Double = 1
        Public Property Alignment As Integer
        Private Sub New(png As Byte(), w As Integer, h As Integer)
            Me.Png = png : Me.W = w : Me.H = h
        End Sub
        ''' <summary>One pixel is one point; transparent pixels take the colour given.</summary>
        Public Shared Function GetInstance(img As System.Drawing.Image, color As BaseColor) As Image
            Using bmp As New System.Drawing.Bitmap(img.Width, img.Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb),
                  g = System.Drawing.Graphics.FromImage(bmp), ms As New MemoryStream
                g.Clear(System.Drawing.Color.FromArgb(color.R, color.G, color.B))
                g.DrawImage(img, 0, 0, img.Width, img.Height)
                bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Return New Image(ms.ToArray, img.Width, img.Height)
            End Using
        End Function
        Public Sub ScalePercent(percent As Single)
            ScalePercent(percent, percent)
        End Sub
        Public Sub ScalePercent(percentX As Single, percentY As Single)
            sx = percentX / 100 : sy = percentY / 100
        End Sub
        Public ReadOnly Property ScaledWidth As Single
            Get
                Return W * sx
            End Get
        End Property
        Public ReadOnly Property ScaledHeight As Single
            Get
                Return H * sy
            End Get
        End Property
        Friend Sub Draw(g As XGraphics, x As Double, y As Double, width As Double, height As Double)
            g.DrawImage(XImage.FromStream(New MemoryStream(Png)), x, y, width, height)
        End Sub
    End Class

    Public Class Document
        Friend Writer As PdfWriter, G As XGraphics, Y As Double
        Private ReadOnly pdf As New PdfDocument, left, right, top As Single
        Public ReadOnly Property PageSize As Rectangle
        Public ReadOnly Property BottomMargin As Single
        Public ReadOnly Property PageNumber As Integer

        Public Sub New(size As Rectangle, marginLeft As Single, marginRight As Single, marginTop As Single, marginBottom As Single)
            PageSize = size : left = marginLeft : right = marginRight : top = marginTop : BottomMargin = marginBottom
        End Sub
        Public Sub AddAuthor(s As String)
            pdf.Info.Author = s
        End Sub
        Public Sub AddCreator(s As String)
            pdf.Info.Creator = s
        End Sub
        Public Sub AddKeywords(s As String)
            pdf.Info.Keywords = s
        End Sub
        Public Sub AddSubject(s As String)
            pdf.Info.Subject = s
        End Sub
        Public Sub AddTitle(s As String)
            pdf.Info.Title = s
        End Sub

        Public Sub Open()
            StartPage()
        End Sub

        Private Sub StartPage()
            Dim page = pdf.AddPage()
            page.Width = XUnit.FromPoint(PageSize.Width) : page.Height = XUnit.FromPoint(PageSize.Height)
            G = XGraphics.FromPdfPage(page)
            _PageNumber += 1
            Y = top
            Writer.PageEvent?.OnStartPage(Writer, Me)
        End Sub

        Private Sub EndPage()
            Writer.PageEvent?.OnEndPage(Writer, Me)
            G.Dispose()
        End Sub

        ''' <summary>Starts a new page unless nothing has been added to the current one.</summary>
        Public Function NewPage() As Boolean
            If Y <= top Then Return False
            EndPage()
            StartPage()
            Return True
        End Function

        Friend ReadOnly Property SpaceLeft As Double
            Get
                Return PageSize.Height - BottomMargin - Y
            End Get
        End Property

        ' Moves to a new page when the height h does not fit in the space left.
        Private Sub Need(h As Double)
            If h > SpaceLeft Then NewPage()
        End Sub

        ''' <summary>
        ''' Only phrases, paragraphs, images and tables are placed. Any other object is skipped and
        ''' True is still returned, whereas iTextSharp also adds other elements such as a Chunk.
        ''' </summary>
        Public Function Add(e As Object) As Boolean
            Dim width = PageSize.Width - left - right
            If TypeOf e Is Phrase Then
                Dim align = If(TypeOf e Is Paragraph, CType(e, Paragraph).Alignment, 0)
                For Each ln In Flow.Layout(CType(e, Phrase), width, G)
                    Need(ln.Leading)
                    Y = Flow.DrawLine(ln, G, left, Y, width, align)
                Next
            ElseIf TypeOf e Is Image Then
                Dim img = CType(e, Image)
                Need(img.ScaledHeight)
                img.Draw(G, left + Flow.Offset(img.Alignment, width, img.ScaledWidth), Y, img.ScaledWidth, img.ScaledHeight)
                Y += img.ScaledHeight
            ElseIf TypeOf e Is PdfPTable Then
                ' A table placed in the text is 80% of the text width and centred.
                Dim t = CType(e, PdfPTable), tw = 0.8 * width
                Dim rows = t.Rows(tw, G)
                If t.KeepTogether Then Need(rows.Sum(Function(r) r.H))
                For Each r In rows
                    Need(r.H)
                    Y = t.DrawRow(r, G, left + Flow.Offset(t.HorizontalAlignment, width, tw), Y)
                Next
            End If
            Return True
        End Function

        ''' <summary>Ends the last page and writes the PDF to the writer's stream, left open.</summary>
        Public Sub Close()
            EndPage()
            ' iTextSharp closes the output stream when the document closes unless
            ' PdfWriter.CloseStream is set to False; this stub never closes it.
            pdf.Save(Writer.Stream, False)
        End Sub
    End Class

    ' Line breaking and drawing of chunks, shared by paragraphs and table cells.
    Friend Class Line
        Friend ReadOnly Runs As New List(Of KeyValuePair(Of Chunk, Double))
        Friend Width, Size As Double
        Friend ReadOnly Property Leading As Double
            Get
                Return 1.5 * Size
            End Get
        End Property
    End Class

    Friend Module Flow
        Private defaultFont As Font

        Friend Function Offset(align As Integer, room As Double, w As Double) As Double
            Return If(align = Element.ALIGN_CENTER, (room - w) / 2, If(align = Element.ALIGN_RIGHT, room - w, 0))
        End Function

        ' A newline ends a line; a last line left empty after one is dropped. Words wrap at
        ' spaces, and a word wider than the line is cut where it no longer fits.
        Friend Function Layout(p As Phrase, width As Double, g As XGraphics) As List(Of Line)
            ' A chunk with no font of its own, in a phrase with none, gets the host TTF at 12
            ' points, where iTextSharp would use Helvetica 12.
            If defaultFont Is Nothing Then defaultFont = FontFactory.GetFont("", 12)
            Dim lines As New List(Of Line) From {New Line}
            For Each c In p.Chunks
                Dim f = If(c.Font, If(p.Font, defaultFont))
                Dim parts = If(c.Text, "").Replace(vbCr, "").Split(ChrW(10))
                For i = 0 To parts.Length - 1
                    If i > 0 Then lines.Add(New Line)
                    lines.Last.Size = Math.Max(lines.Last.Size, f.Size)
                    For Each m As Match In Regex.Matches(parts(i), "\S+\s*|\s+")
                        Dim word = m.Value
                        Do While word <> ""
                            Dim ln = lines.Last, n = word.Length
                            Dim w = g.MeasureString(word, f.XFont).Width
                            If ln.Width + w > width AndAlso ln.Runs.Count > 0 Then
                                ln = New Line With {.Size = f.Size} : lines.Add(ln)
                            End If
                            Do While n > 1 AndAlso ln.Width + w > width
                                n -= 1 : w = g.MeasureString(word.Substring(0, n), f.XFont).Width
                            Loop
                            ln.Runs.Add(New KeyValuePair(Of Chunk, Double)(New Chunk(word.Substring(0, n), f).SetTextRise(c.Rise), w))
                            ln.Width += w
                            word = word.Substring(n)
                        Loop
                    Next
                Next
            Next
            If lines.Count > 1 AndAlso lines.Last.Runs.Count = 0 Then lines.RemoveAt(lines.Count - 1)
            Return lines
        End Function

        ' Draws one line with its top at y and returns the top of the next line.
        Friend Function DrawLine(ln As Line, g As XGraphics, x As Double, y As Double, width As Double, align As Integer) As Double
            x += Offset(align, width, ln.Width)
            For Each r In ln.Runs
                g.DrawString(r.Key.Text, r.Key.Font.XFont, r.Key.Font.Brush, x, y + ln.Leading - 0.3 * ln.Size - r.Key.Rise)
                x += r.Value
            Next
            Return y + ln.Leading
        End Function
    End Module

End Namespace
