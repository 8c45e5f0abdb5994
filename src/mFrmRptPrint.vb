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

    Private ReadOnly mstrTitle() As String = {"仕入先", "品番", "色番", "商品コード", "部門", "カラー", "棚番号", "発注数量",
        "発注日", "最新売変日", "標準売価", "特売売価", "標準原価", "当初仕入日", "最新仕入日"}
    Private ReadOnly mstrColumn() As String = {"SIIRE", "HINBANN", "COLORN", "JAN", "BUMON", "COLONO", "TANABAN", "HKOSU",
        "HCDATE", "BHDATE", "TEIKA", "UKIN", "DKIN", "SSDATE", "ESDATE"}
    Private ReadOnly mstrFormat() As String = {"0", "0", "0", "0", "0", "0", "0", "#,##0",
        "0000/00/00", "0000/00/00", "#,##0", "#,##0", "#,##0.00", "0000/00/00", "0000/00/00"}
    Private ReadOnly mintWidth() As Integer = {50, 50, 40, 110, 50, 50, 70, 70, 80, 80, 80, 80, 90, 80, 80}

    Private WithEvents mdocPrint As New PrintDocument
    Private mintRow As Integer
    Private mintPage As Integer

    Private Sub mdocPrint_BeginPrint(sender As Object, e As PrintEventArgs) Handles mdocPrint.BeginPrint
        mintRow = 0
        mintPage = 0
    End Sub

    Private Sub mdocPrint_PrintPage(sender As Object, e As PrintPageEventArgs) Handles mdocPrint.PrintPage
        Dim g As Graphics = e.Graphics
        Dim fntTitle As New Font("ＭＳ ゴシック", 14.0F, FontStyle.Bold)
        Dim fntBody As New Font("ＭＳ ゴシック", 8.0F)
        Dim sfRight As New StringFormat With {.Alignment = StringAlignment.Far}
        Dim rct As Rectangle = e.MarginBounds
        Dim sngLine As Single = fntBody.GetHeight(g) + 4
        Dim sngY As Single = rct.Top

        mintPage += 1
        g.DrawString(gHeaderTitle & " (" & gstrPGMID & ")", fntTitle, Brushes.Black, rct.Left, sngY)
        g.DrawString(Format(Now, "yyyy/MM/dd HH:mm") & "   " & mintPage & " 頁", fntBody, Brushes.Black,
                     New RectangleF(rct.Left, sngY, rct.Width, sngLine), sfRight)
        sngY += fntTitle.GetHeight(g) + 8

        Dim sngX As Single = rct.Left
        For intI As Integer = 0 To mstrTitle.Length - 1
            g.DrawString(mstrTitle(intI), fntBody, Brushes.Black, New RectangleF(sngX, sngY, mintWidth(intI), sngLine), sfRight)
            sngX += mintWidth(intI)
        Next
        sngY += sngLine
        g.DrawLine(Pens.Black, rct.Left, sngY, sngX, sngY)
        sngY += 2

        While mintRow < gdtbPrint.Rows.Count AndAlso sngY + sngLine <= rct.Bottom
            sngX = rct.Left
            For intI As Integer = 0 To mstrColumn.Length - 1
                g.DrawString(Format(CDec(gdtbPrint.Rows(mintRow).Item(mstrColumn(intI))), mstrFormat(intI)), fntBody, Brushes.Black,
                             New RectangleF(sngX, sngY, mintWidth(intI), sngLine), sfRight)
                sngX += mintWidth(intI)
            Next
            sngY += sngLine
            mintRow += 1
        End While
        e.HasMorePages = mintRow < gdtbPrint.Rows.Count
    End Sub

    Protected Overrides Sub OnShown(ByVal e As EventArgs)
        MyBase.OnShown(e)
        mdocPrint.DefaultPageSettings.Landscape = True
        mdocPrint.DocumentName = gHeaderTitle
        Select Case gintPrintType
            Case 1
                Me.Text = gHeaderTitle
                Controls.Add(New PrintPreviewControl With {.Dock = DockStyle.Fill, .Document = mdocPrint, .Zoom = 0.8})
            Case 2
                mdocPrint.PrintController = New StandardPrintController
                mdocPrint.Print()
                Close()
            Case 3
                subPDF_Write()
                Close()
        End Select
    End Sub

    ''' <summary>Draws the pages as images and puts one on each page of the PDF.</summary>
    Private Sub subPDF_Write()
        Dim ctlPreview As New PreviewPrintController
        mdocPrint.PrintController = ctlPreview
        mdocPrint.Print()
        Using pdf As New PdfDocument
            For Each info As PreviewPageInfo In ctlPreview.GetPreviewPageInfo()
                Dim page As PdfPage = pdf.AddPage()
                page.Width = XUnit.FromPoint(info.PhysicalSize.Width * 0.72)
                page.Height = XUnit.FromPoint(info.PhysicalSize.Height * 0.72)
                Using ms As New MemoryStream
                    info.Image.Save(ms, Imaging.ImageFormat.Png)
                    ms.Position = 0
                    Using gfx As XGraphics = XGraphics.FromPdfPage(page)
                        gfx.DrawImage(XImage.FromStream(ms), 0, 0, page.Width.Point, page.Height.Point)
                    End Using
                End Using
            Next
            pdf.Save(gobjCommDB.mstrCSV_Write_File_Name)
        End Using
    End Sub

    Public Sub New()
        Me.Size = New Size(1000, 720)
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.KeyPreview = True
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.F1 Then Close()
    End Sub

End Class
