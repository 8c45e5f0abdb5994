Imports System.Drawing.Printing
Imports System.IO
Imports PdfSharp.Drawing
Imports PdfSharp.Pdf

''' <summary>
''' The product list report of gdtbPrint. gintPrintType 1 shows it as a preview, 2 prints it to
''' the default printer, 3 writes it as a PDF to gobjCommDB.mstrCSV_Write_File_Name.
''' </summary>
Public Class mFrmRptPrint
    Inherits Form

    ''' <summary>
    ''' The four arrays are parallel by index: heading, gdtbPrint column, numeric format, and column
    ''' width in page units. All must keep the same length of 15.
    ''' </summary>
    Private ReadOnly mstrTitle() As String = {"仕入先", "品番", "色番", "商品コード", "部門", "カラー", "棚番号", "発注数量",
        "発注日", "最新売変日", "標準売価", "特売売価", "標準原価", "当初仕入日", "最新仕入日"}
    Private ReadOnly mstrColumn() As String = {"SIIRE", "HINBANN", "COLORN", "JAN", "BUMON", "COLONO", "TANABAN", "HKOSU",
        "HCDATE", "BHDATE", "TEIKA", "UKIN", "DKIN", "SSDATE", "ESDATE"}
    ''' <summary>
    ''' Dates are stored as numbers, so "0000/00/00" formats 20240115 as "2024/01/15" and 0 as
    ''' "0000/00/00".
    ''' </summary>
    Private ReadOnly mstrFormat() As String = {"0", "0", "0", "0", "0", "0", "0", "#,##0",
        "0000/00/00", "0000/00/00", "#,##0", "#,##0", "#,##0.00", "0000/00/00", "0000/00/00"}
    Private ReadOnly mintWidth() As Integer = {50, 50, 40, 110, 50, 50, 70, 70, 80, 80, 80, 80, 90, 80, 80}

    Private WithEvents mdocPrint As New PrintDocument
    ''' <summary>
    ''' mintRow is the next gdtbPrint row to draw and carries over from one PrintPage call to the
    ''' next. BeginPrint resets it to 0, so every Print() run starts again at the first row.
    ''' </summary>
    Private mintRow As Integer
    Private mintPage As Integer

    Private Sub mdocPrint_BeginPrint(sender As Object, e As PrintEventArgs) Handles mdocPrint.BeginPrint
        mintRow = 0
        mintPage = 0
    End Sub

    Private Sub mdocPrint_PrintPage(sender As Object, e As PrintPageEventArgs) Handles mdocPrint.PrintPage
        Dim g As Graphics = e.Graphics
        Dim rct As Rectangle = e.MarginBounds
        ' The columns are shrunk to the page width when they are wider.
        Dim sngScale As Single = Math.Min(1.0F, rct.Width / CSng(mintWidth.Sum()))
        Dim fntTitle As New Font("ＭＳ ゴシック", 14.0F, FontStyle.Bold)
        Dim fntBody As New Font("ＭＳ ゴシック", 8.0F * sngScale)
        ' The line height grows with the scaled body font plus 4 units of gap, also scaled.
        Dim sngLine As Single = fntBody.GetHeight(g) + 4 * sngScale
        Dim sngY As Single = rct.Top
        Dim sngX As Single

        mintPage += 1
        g.DrawString(gHeaderTitle & " (" & gstrPGMID & ")", fntTitle, Brushes.Black, rct.Left, sngY)
        ' The date and page number are right-aligned against the right margin on the title line.
        subRight(g, Format(Now, "yyyy/MM/dd HH:mm") & "   " & mintPage & " 頁", fntBody, rct.Right, sngY)
        sngY += fntTitle.GetHeight(g) + 8

        sngX = rct.Left
        ' sngX accumulates each column's right edge, and every heading is right-aligned to it.
        ' After the loop sngX is the table's right end, which the rule line below uses.
        For intI As Integer = 0 To mstrTitle.Length - 1
            sngX += mintWidth(intI) * sngScale
            subRight(g, mstrTitle(intI), fntBody, sngX, sngY)
        Next
        sngY += sngLine
        g.DrawLine(Pens.Black, rct.Left, sngY, sngX, sngY)
        sngY += 2

        ' Rows are drawn only while one more whole line still fits above the bottom margin. Any
        ' rows left make HasMorePages true, and the next call resumes at mintRow.
        While mintRow < gdtbPrint.Rows.Count AndAlso sngY + sngLine <= rct.Bottom
            sngX = rct.Left
            For intI As Integer = 0 To mstrColumn.Length - 1
                sngX += mintWidth(intI) * sngScale
                ' Each of the 15 columns must exist in gdtbPrint and hold a number. CDec of a
                ' DBNull or non-numeric cell throws.
                subRight(g, Format(CDec(gdtbPrint.Rows(mintRow).Item(mstrColumn(intI))), mstrFormat(intI)), fntBody, sngX, sngY)
            Next
            sngY += sngLine
            mintRow += 1
        End While
        e.HasMorePages = mintRow < gdtbPrint.Rows.Count
    End Sub

    Private Sub subRight(ByVal g As Graphics, ByVal strText As String, ByVal fnt As Font, ByVal sngRight As Single, ByVal sngY As Single)
        ' Right alignment: the text starts at the right edge minus its measured width.
        g.DrawString(strText, fnt, Brushes.Black, sngRight - g.MeasureString(strText, fnt).Width, sngY)
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        mdocPrint.DocumentName = gHeaderTitle
        ' Values other than 1 to 3 add nothing and leave the empty form open.
        Select Case gintPrintType
            Case 1
                Me.Text = gHeaderTitle
                Dim btnClose As New Button With {.Text = "F1 閉じる", .Dock = DockStyle.Bottom, .Height = 40}
                AddHandler btnClose.Click, Sub() Close()
                ' The preview is added before the button because WinForms docks the last-added
                ' control first. The button therefore takes the bottom strip, and the preview
                ' fills the rest.
                Controls.Add(New PrintPreviewControl With {.Dock = DockStyle.Fill, .Document = mdocPrint, .Zoom = 0.8})
                Controls.Add(btnClose)
                btnClose.Focus()
            Case 2
                subPrinter_Write()
                Close()
            Case 3
                subPDF_Write()
                Close()
        End Select
    End Sub

    ''' <summary>The report's pages drawn as images.</summary>
    Private Function fncPages() As PreviewPageInfo()
        ' The preview controller renders each page into an image instead of sending it to a
        ' printer. Print() raises BeginPrint, so the row counter restarts. mdocPrint keeps this
        ' controller afterwards.
        Dim ctlPreview As New PreviewPrintController
        mdocPrint.PrintController = ctlPreview
        mdocPrint.Print()
        Return ctlPreview.GetPreviewPageInfo()
    End Function

    ''' <summary>Prints the page images on the default printer, one a sheet, with no dialog.</summary>
    Private Sub subPrinter_Write()
        Dim infPages() As PreviewPageInfo = fncPages()
        Dim intPage As Integer = 0
        ' StandardPrintController prints without the progress dialog that a PrintDocument shows by
        ' default.
        Dim docImage As New PrintDocument With {.PrintController = New StandardPrintController, .DocumentName = gHeaderTitle}
        AddHandler docImage.PrintPage,
            Sub(sender As Object, e As PrintPageEventArgs)
                ' intPage is captured by the lambda and advances once per sheet. Each page image
                ' is stretched over the whole sheet.
                e.Graphics.DrawImage(infPages(intPage).Image, e.PageBounds)
                intPage += 1
                e.HasMorePages = intPage < infPages.Length
            End Sub
        docImage.Print()
    End Sub

    ''' <summary>Puts the page images on the pages of the PDF.</summary>
    Private Sub subPDF_Write()
        Using pdf As New PdfDocument
            For Each info As PreviewPageInfo In fncPages()
                Dim page As PdfPage = pdf.AddPage()
                ' PhysicalSize is in hundredths of an inch and PDF uses points (72 per inch),
                ' hence × 0.72. For example, 850 × 1100 becomes 612 × 792 pt.
                page.Width = XUnit.FromPoint(info.PhysicalSize.Width * 0.72)
                page.Height = XUnit.FromPoint(info.PhysicalSize.Height * 0.72)
                Using ms As New MemoryStream
                    ' The image is saved as PNG into memory and rewound, so XImage reads it from
                    ' the start.
                    info.Image.Save(ms, Imaging.ImageFormat.Png)
                    ms.Position = 0
                    Using gfx As XGraphics = XGraphics.FromPdfPage(page)
                        gfx.DrawImage(XImage.FromStream(ms), 0, 0, page.Width.Point, page.Height.Point)
                    End Using
                End Using
            Next
            ' The PDF path is the CSV file-name field of gobjCommDB, read at this moment.
            pdf.Save(gobjCommDB.mstrCSV_Write_File_Name)
        End Using
    End Sub

    Public Sub New()
        Me.Size = New Size(1000, 720)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets Escape and F1 reach OnKeyDown even while the button or preview has
        ' focus.
        Me.KeyPreview = True
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.F1 Then Close()
    End Sub

End Class
