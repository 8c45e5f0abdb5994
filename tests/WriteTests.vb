''' <summary>F12 実行: change and delete a product, and the failure paths.</summary>
<Collection("Forms")>
Public Class WriteTests

    ''' <summary>
    ''' Resets SYOHN to two products: 4512345678906, looked up as 890/12345/67 with an HCDATE, and
    ''' 4500001000109, looked up as 10/1/0 without one; columns not listed keep the table defaults,
    ''' which read "0| |0" in the last three places.
    ''' </summary>
    Public Sub New()
        Sql("DELETE FROM SYOHN;" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,BUMON,TEIKA,DKIN,HCDATE) VALUES (1,0,4512345678906,890,12345,67,12,1980,980.5,20240115);" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,BUMON,TEIKA,DKIN) VALUES (1,0,4500001000109,10,1,0,5,100,1)")
    End Sub

    ''' <summary>
    ''' Joins the seven checked columns with "|" for one product; the code is placed into the SQL
    ''' unquoted, so it must be a plain number.
    ''' </summary>
    Private Function Row(ByVal strCD As String) As String
        Return CStr(SqlValue("SELECT CONCAT_WS('|', TEIKA, DKIN, HCDATE, BUMON, TNMTNO, PGMID, DELDATE) FROM SYOHN WHERE CD = " & strCD))
    End Function

    <Fact>
    Public Sub ChangeWritesTheValuesOfThatProductOnly()
        Dim frm As mFrmH8107MT = StartMain()
        LookUp(frm, "890", "12345", "67")
        Enter(frm, "txtTEIKA", "1280")
        Enter(frm, "txtDkin", "12.5")
        Enter(frm, "txtHCDATE", "20240131")
        ' The timer answers the change confirmation with Yes, so the write goes ahead.
        Key(frm, Keys.F12)
        Assert.Equal({"変更してよろしいですか？"}, Messages)
        Assert.Equal("商品番号 : 4512345678906 を変更登録しました。", frm.CntFP.mcntFPstrMsg)
        ' 12.5 comes back as 12.50, and the write also sets TNMTNO to 1 and PGMID to H8107MT;
        ' after the write the screen is cleared and txtTEIKA shows 0.
        Assert.Equal("1280|12.50|20240131|12|1|H8107MT|0", Row("4512345678906"))
        Assert.Equal("0", Box(frm, "txtTEIKA").Text)

        LookUp(frm, "10", "1", "0")
        Enter(frm, "txtBumon", "7")
        Key(frm, Keys.F12)
        ' Only BUMON changed on the second product, and the first product's row still holds the
        ' earlier write.
        Assert.Equal("100|1.00|0|7|1|H8107MT|0", Row("4500001000109"))
        Assert.Equal("1280|12.50|20240131|12|1|H8107MT|0", Row("4512345678906"))

        LookUp(frm, "890", "12345", "67")
        ' Values read back are shown formatted: 1280 as "1,280" and 20240131 as "2024/01/31".
        Assert.Equal("1,280", Box(frm, "txtTEIKA").Text)
        Assert.Equal("2024/01/31", Box(frm, "txtHCDATE").Text)
        Key(frm, Keys.F3)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub DeleteMarksTheRowAndItIsNoLongerFound()
        Dim frm As mFrmH8107MT = StartMain()
        LookUp(frm, "890", "12345", "67")
        Key(frm, Keys.F8)
        Assert.Equal("削除", frm.Controls.Find("lbl処理区分", True)(0).Text)
        Key(frm, Keys.F12)
        Assert.Equal({"削除してよろしいですか？"}, Messages)
        Assert.Equal("商品番号 : 4512345678906 を削除しました。", frm.CntFP.mcntFPstrMsg)
        ' The delete keeps the row and sets DELDATE to today as a yyyyMMdd number; the later
        ' lookup then reports that no product was found.
        Assert.Equal(CInt(Format(Now, "yyyyMMdd")), CInt(SqlValue("SELECT DELDATE FROM SYOHN WHERE CD = 4512345678906")))
        LookUp(frm, "890", "12345", "67")
        Assert.Equal("商品はありませんでした。", Messages.Last())
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub NoToTheConfirmationWritesNothing()
        Dim frm As mFrmH8107MT = StartMain()
        LookUp(frm, "890", "12345", "67")
        Enter(frm, "txtTEIKA", "5")
        ' No to the confirmation leaves every checked column at its starting value.
        MsgReplies.Enqueue(DialogResult.No)
        Key(frm, Keys.F12)
        Assert.Equal("1980|980.50|20240115|12|0| |0", Row("4512345678906"))

        ' an input error: F12 moves on and keeps the product on screen
        LookUp(frm, "890", "12345", "67")
        Enter(frm, "txtTEIKA", "1234567890")
        Key(frm, Keys.F12)
        Assert.Equal("4512345678906", Box(frm, "txtSYOHN").Text)
        Assert.Equal("1980|980.50|20240115|12|0| |0", Row("4512345678906"))
        Key(frm, Keys.F3)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub FailedWritesAreReportedLoggedAndRolledBack()
        Dim strLog As String = "/tmp/H8107MT/LOG/H8107MT_ERR.log"
        ' Lines already in the log are counted so that the check below expects exactly one new
        ' line from this test.
        Dim intLog As Integer = If(File.Exists(strLog), File.ReadAllLines(strLog).Length, 0)
        Dim frm As mFrmH8107MT = StartMain()

        ' the row is removed between the lookup and F12
        LookUp(frm, "10", "1", "0")
        Sql("DELETE FROM SYOHN WHERE CD = 4500001000109")
        Key(frm, Keys.F12)
        ' F12 still asks first, then reports the missing row and the failed write.
        Assert.Equal({"変更してよろしいですか？", "0該当する商品がありません。" & vbCrLf & vbCrLf & "登録できませんでした。",
                      "商品番号 : 4500001000109 の登録(削除)に失敗しました。"}, Messages)

        ' the database refuses the statement
        Sql("ALTER TABLE SYOHN ADD CONSTRAINT CK_TEIKA CHECK (TEIKA <> 777)")
        ' The Finally drops the constraint even when an assertion fails, so the constraint does
        ' not outlive this test.
        Try
            Messages.Clear()
            LookUp(frm, "890", "12345", "67")
            Enter(frm, "txtTEIKA", "777")
            Enter(frm, "txtBumon", "99")
            Key(frm, Keys.F12)
            Assert.Equal("商品番号 : 4512345678906 の登録(削除)に失敗しました。", Messages.Last())
            ' BUMON is still 12, so the refused change wrote neither field.
            Assert.Equal("1980|980.50|20240115|12|0| |0", Row("4512345678906"))
            Assert.Equal(intLog + 1, File.ReadAllLines(strLog).Length)
        Finally
            Sql("ALTER TABLE SYOHN DROP CONSTRAINT CK_TEIKA")
        End Try

        ' the next change works
        LookUp(frm, "890", "12345", "67")
        ' With the constraint dropped, the same screen writes again after both failures.
        Enter(frm, "txtTEIKA", "778")
        Key(frm, Keys.F12)
        Assert.StartsWith("778|", Row("4512345678906"))
        Key(frm, Keys.F1)
    End Sub

End Class
