''' <summary>The print screen: 表示, 即印字, ＰＤＦ and ＣＳＶ of the product list.</summary>
<Collection("Forms")>
Public Class PrintTests

    ''' <summary>
    ''' Each test gets its own temp folder, so file counts start at zero.
    ''' </summary>
    Private ReadOnly mstrDir As String = Path.Combine(Path.GetTempPath(), "h8107mt-test-" & Guid.NewGuid().ToString("N"))
    Private ReadOnly SJIS As Text.Encoding = Text.Encoding.GetEncoding("Shift_JIS")

    Public Sub New()
        Directory.CreateDirectory(mstrDir)
        ' There are six rows. One belongs to company 2 and one (CD 4500003020300) is marked
        ' deleted; the tests expect neither to appear.
        Sql("DELETE FROM SYOHN;" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,BUMON,TEIKA,UKIN,DKIN,HCDATE) VALUES " &
            "(1,0,4500002010201,20,2,1,6,200,0,1.5,20240131),(1,0,4500001000109,10,1,0,5,1234,0,98.7,0)," &
            "(1,0,4500003020300,30,3,2,7,300,0,0,0),(1,0,4500004035005,500,4,3,8,400,0,0,0)," &
            "(1,0,4512345678906,890,12345,67,12,1980,1580,980.5,0),(2,0,4500001000109,10,1,0,5,1,1,1,0);" &
            "UPDATE SYOHN SET DELDATE = 20240101 WHERE CD = 4500003020300")
    End Sub

    ''' <summary>On the print screen: the ranges, then F12.</summary>
    Private Function Ranges(ParamArray strRange() As String) As Action(Of Form)
        ' BeginInvoke defers the filling until the print screen is running. The boxes are filled
        ' in order, start then end, from as many values as are given, and F12 runs the output.
        Return Sub(f) f.BeginInvoke(Sub()
                                        Dim strBox() As String = {"txtSiireS", "txtSiireE", "txtHinbannS", "txtHinbannE", "txtBumonS", "txtBumonE"}
                                        For intI As Integer = 0 To strRange.Length - 1
                                            Box(f, strBox(intI)).Text = strRange(intI)
                                        Next
                                        Key(f, Keys.F12)
                                    End Sub)
    End Function

    Private Function PanelMessage() As String
        ' The first label of the print screen's CntFP panel holds its status message.
        Return gFrmPrint.Controls.Find("CntFP", True)(0).Controls.OfType(Of Label)().First().Text
    End Function

    <Fact>
    Public Sub CsvWritesTheProductsInRange_TheFolderIsRemembered()
        Dim frm As mFrmH8107MT = StartMain("XmlCSV_WRITE_PATHLast", mstrDir)
        Dim strStart As String = ""
        ' Supplier 0–600, item number 0–99999, department 0–7 leaves two rows. Supplier 500 has
        ' department 8, 890 is above 600, 30 is deleted and the last row is company 2. That leaves
        ' suppliers 10 and 20, in that order.
        Answers.Enqueue(Ranges("0", "600", "0", "99999", "0", "7"))
        Answers.Enqueue(Sub(f)
                            ' The save dialog starts in the folder remembered from the
                            ' XmlCSV_WRITE_PATHLast setting.
                            strStart = gobjCommDB.mstrCSV_Write_Path
                            SaveAs(Nothing)(f)
                        End Sub)
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal(mstrDir, strStart)
        ' Unlike the printed report, the CSV writes dates unformatted (20240131). Only DKIN gets
        ' two decimals (98.7 → "98.70"), and every line ends with a comma.
        Assert.Equal({"商品ﾌﾟﾘﾝﾄ(ＣＳＶ)(H8107MT)",
                      "仕入先,品番,色番,商品コード,部門,カラー,棚番号,発注数量,発注日,最新売変日,標準売価,特売売価,標準原価,当初仕入日,最新仕入日,",
                      "10,1,0,4500001000109,5,0,0,0,0,0,1234,0,98.70,0,0,",
                      "20,2,1,4500002010201,6,0,0,0,20240131,0,200,0,1.50,0,0,"},
                     File.ReadAllLines(Path.Combine(mstrDir, "商品ﾌﾟﾘﾝﾄ(ＣＳＶ)_H8107MT.csv"), SJIS))
        Assert.Equal("ＣＳＶ書出しが終了しました。", PanelMessage())

        Dim strOther As String = Path.Combine(mstrDir, "sub")
        Directory.CreateDirectory(strOther)
        Dim strShown As String = Nothing
        Answers.Enqueue(Sub(f)
                            ' Opening the print screen again clears the earlier "finished"
                            ' message.
                            strShown = PanelMessage()
                            Ranges()(f)
                        End Sub)
        Answers.Enqueue(SaveAs(Path.Combine(strOther, "all.csv")))
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal("", strShown)
        ' With no ranges the file has six lines: title, heading and the four live company-1 rows
        ' (10, 20, 500, 890).
        Assert.Equal(6, File.ReadAllLines(Path.Combine(strOther, "all.csv"), SJIS).Length)
        ' Only the supplier start is set to 500. The dialog then opens in the folder used by the
        ' last save, and F1 stores that folder in the settings.
        Answers.Enqueue(Ranges("500"))
        Answers.Enqueue(Sub(f)
                            strStart = gobjCommDB.mstrCSV_Write_Path
                            SaveAs(Nothing, blnCancel:=True)(f)
                        End Sub)
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal(strOther, strStart)
        Key(frm, Keys.F1)
        Assert.Contains("<XmlCSV_WRITE_PATHLast>" & strOther & "</XmlCSV_WRITE_PATHLast>", ReadSettings())
    End Sub

    <Fact>
    Public Sub NoRowsCancelAndWrongNameWriteNothing()
        Dim frm As mFrmH8107MT = StartMain("XmlCSV_WRITE_PATHLast", mstrDir)
        ' With SYOHN renamed, the lookup has no table to read, and the test expects no message to
        ' be recorded.
        Sql("RENAME TABLE SYOHN TO SYOHN_OFF")
        Try
            Answers.Enqueue(Ranges())
            Key(frm, Keys.F8, blnShift:=True)
        Finally
            Sql("RENAME TABLE SYOHN_OFF TO SYOHN")
        End Try
        Assert.Empty(Messages)

        ' No supplier lies between 600 and 800. A start of "-" with an empty end also finds
        ' nothing, and both give the no-data message.
        Answers.Enqueue(Ranges("600", "800"))
        Key(frm, Keys.F8, blnShift:=True)
        Answers.Enqueue(Ranges("-", ""))
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal({"プリント対象データーはありませんでした。", "プリント対象データーはありませんでした。"}, Messages)

        Answers.Enqueue(Ranges())
        Answers.Enqueue(SaveAs(Nothing, blnCancel:=True))
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal("ファイルの選択を中止しました。", PanelMessage())

        Answers.Enqueue(Ranges())
        ' A .txt name is refused. The folder must still be empty, so none of the earlier runs in
        ' this test wrote a file either.
        Answers.Enqueue(SaveAs(Path.Combine(mstrDir, "list.txt")))
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal("ファイル名の拡張子が .CSV ではありません。", PanelMessage())
        Assert.Empty(Directory.GetFiles(mstrDir))
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub DisplayShowsThePreview_ThenTheCsvScreenHasItsOwnTitle()
        Dim frm As mFrmH8107MT = StartMain()
        Dim strSeen As String = ""
        ' Department 5–5 matches only supplier 10 of company 1. The expected text is therefore the
        ' title plus 1 preview control plus 1 row: "商品ﾌﾟﾘﾝﾄ(表示)11".
        Answers.Enqueue(Ranges("0", "999", "0", "99999", "5", "5"))
        Answers.Enqueue(Sub(f)
                            strSeen = f.Text & f.Controls.OfType(Of PrintPreviewControl)().Count & gdtbPrint.Rows.Count
                            f.BeginInvoke(Sub() f.Close())
                        End Sub)
        Key(frm, Keys.F5, blnShift:=True)
        Assert.Equal("商品ﾌﾟﾘﾝﾄ(表示)11", strSeen)

        ' After a display run, the CSV screen must show its own header title, not the 表示 one.
        Answers.Enqueue(Sub(f)
                            strSeen = CType(f.Controls.Find("CntHP", True)(0), cntHaedPanel.cntHeadPanel).mcntHP_NAME(0)
                            f.BeginInvoke(Sub() f.Close())
                        End Sub)
        Key(frm, Keys.F8, blnShift:=True)
        Assert.Equal("商品ﾌﾟﾘﾝﾄ(ＣＳＶ)", strSeen)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub PdfWritesTheChosenFile()
        Dim frm As mFrmH8107MT = StartMain()
        Dim strFile As String = Path.Combine(mstrDir, "list.PDF")
        Answers.Enqueue(Ranges())
        Answers.Enqueue(SaveAs(strFile))
        ' Shift+F7 is ＰＤＦ. The four rows fit on one page, and the regex counts "/Type /Page" but
        ' not "/Pages", so exactly one match is expected.
        Key(frm, Keys.F7, blnShift:=True)
        Dim bytPdf() As Byte = File.ReadAllBytes(strFile)
        Assert.Equal("%PDF", Text.Encoding.ASCII.GetString(bytPdf, 0, 4))
        Assert.Single(Text.RegularExpressions.Regex.Matches(Text.Encoding.ASCII.GetString(bytPdf), "/Type\s*/Page\b"))
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub DirectPrintSendsAJobToThePrinter()
        ' Passes only when the default printer writes each job as a file into the user's PDF
        ' folder. The loop polls every half second for up to 30 seconds for one new file.
        Dim strOut As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim intBefore As Integer = If(Directory.Exists(strOut), Directory.GetFiles(strOut).Length, 0)
        Dim frm As mFrmH8107MT = StartMain()
        Answers.Enqueue(Ranges())
        Key(frm, Keys.F6, blnShift:=True)
        Key(frm, Keys.F1)
        Dim datEnd As Date = Now.AddSeconds(30)
        Do While Now < datEnd AndAlso (Not Directory.Exists(strOut) OrElse Directory.GetFiles(strOut).Length = intBefore)
            Threading.Thread.Sleep(500)
        Loop
        Assert.Equal(intBefore + 1, Directory.GetFiles(strOut).Length)
    End Sub

End Class
