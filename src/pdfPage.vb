' Draws a header and footer on each page of a PDF by handling iTextSharp page events. OnStartPage
' places a one-column table holding the scaled logo at the top right, and OnEndPage places a
' two-column table with report text and a timestamp on the left and the page number on the right.
' Both tables are written straight to the writer's direct content at absolute positions, so they
' sit outside the normal flow of document text.
Imports iTextSharp
Imports iTextSharp.text
Imports iTextSharp.text.pdf

#Region "PDF Page Settings"
Public Class pdfPage : Inherits iTextSharp.text.pdf.PdfPageEventHelper

    Protected _showPageCount As Boolean

#Region " Fonts "
    ''' <summary>
    ''' Builds a new grey 9-point Arial font on every read.
    ''' </summary>
    Protected ReadOnly Property footer As iTextSharp.text.Font
        Get
            Dim grey As New BaseColor(128, 128, 128)
            Return FontFactory.GetFont("Arial", 9, iTextSharp.text.Font.NORMAL, grey)
        End Get
    End Property
#End Region

#Region " Properties "
    Property showPageCount As Boolean
        Get
            Return _showPageCount
        End Get
        Set(value As Boolean)
            _showPageCount = value
        End Set
    End Property
#End Region
 
    Public Overrides Sub OnStartPage(writer As iTextSharp.text.pdf.PdfWriter, doc As iTextSharp.text.Document)

        Dim tableHeader As New PdfPTable(1)
        tableHeader.TotalWidth = doc.PageSize.Width

        ' White replaces transparent pixels of the bitmap.
        Dim image As iTextSharp.text.Image = iTextSharp.text.Image.GetInstance(My.Resources.RCBlast_logo, BaseColor.WHITE)
        image.ScalePercent(35)

        Dim logoCell As New PdfPCell(image)
        logoCell.HorizontalAlignment = Element.ALIGN_RIGHT
        logoCell.PaddingRight = 20
        logoCell.PaddingTop = 5
        logoCell.Border = Rectangle.NO_BORDER

        tableHeader.AddCell(logoCell)

        ' Rows 0 to -1 means all rows, and the y value is the table's top edge, 10 points below
        ' the page top.
        tableHeader.WriteSelectedRows(0, -1, 0, doc.PageSize.Height - 10, writer.DirectContent)

    End Sub

    Public Overrides Sub OnEndPage(writer As iTextSharp.text.pdf.PdfWriter, doc As iTextSharp.text.Document)

        'Table for page information
        Dim tableFooter As New PdfPTable(2)
        tableFooter.TotalWidth = doc.PageSize.Width
        tableFooter.HorizontalAlignment = Element.ALIGN_CENTER

        'Header Row - First Cell
        Dim paragraph As New Paragraph("RCBlast - Blast Analysis Software - Report Output", footer)
        paragraph.Add(Environment.NewLine)
        ' The time is read once per page, so a long document may show differing times.
        paragraph.Add("Report created: " & DateTime.Now.ToString("f"))
        paragraph.Add(Environment.NewLine)
        paragraph.Add("http://www.product-site.example/")
        Dim cell = New PdfPCell(paragraph)
        cell.Border = Rectangle.NO_BORDER
        cell.PaddingLeft = 30
        cell.PaddingBottom = 30
        tableFooter.AddCell(cell)

        ' Header Row - Second Cell
        paragraph = New Paragraph("Page " & doc.PageNumber, footer)
        cell = New PdfPCell(paragraph)
        cell.HorizontalAlignment = Element.ALIGN_RIGHT
        cell.Border = Rectangle.NO_BORDER
        cell.PaddingRight = 30
        tableFooter.AddCell(cell)

        tableFooter.WriteSelectedRows(0, -1, 0, doc.BottomMargin + 10, writer.DirectContent)

    End Sub

End Class
#End Region
