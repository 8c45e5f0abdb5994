''' <summary>The main screen: start, keys, modes and the end.</summary>
<Collection("Forms")>
Public Class MainScreenTests

    <Fact>
    Public Sub StartShowsHeaderKeysAndFreeMode_F1SavesStaff()
        ' Only staff 1 is left, so the header shows staff 1 and its name.
        Sql("DELETE FROM TANTO WHERE CD <> 1")
        ' StartMain takes setting name/value pairs; here staff 1 and maintenance mode 0.
        Dim frm As mFrmH8107MT = StartMain("Xml担当者", "1", "XmlメンテMode", "0")
        Dim strHead As String = String.Join("|", CType(frm.Controls.Find("CntHP", True)(0), cntHaedPanel.cntHeadPanel).mcntHP_NAME)
        Assert.Equal("商品マスタ メンテナンス|H8107MT|Ver 1.0.0.0|店舗番号:|1|端末番号:|1|担当者:|1|山田 太郎", strHead)
        ' In free mode only keys 1, 3, 5, 7 and 8 are on. Keys 17–20 are the print keys reached
        ' with Shift.
        Assert.Equal({True, False, True, False, True, False, True, True, False, False, False, False},
                     Enumerable.Range(1, 12).Select(Function(i) frm.CntFP.mcntFPintF_FUNC(i)).ToArray())
        Assert.Equal({"表示", "即印字", "ＰＤＦ", "ＣＳＶ"}, Enumerable.Range(17, 4).Select(Function(i) frm.CntFP.mcntFPstrB_NAME(i)).ToArray())
        Assert.True(Box(frm, "txtSIIRE").Enabled)
        Assert.False(Box(frm, "txtTEIKA").Enabled)

        Dim lblMode As Label = CType(frm.Controls.Find("lbl処理区分", True)(0), Label)
        Assert.Equal("フリー", lblMode.Text)
        Key(frm, Keys.F7)
        Assert.Equal("変更", lblMode.Text)
        Assert.Equal(gcolB変更, frm.BackColor)
        Key(frm, Keys.F8)
        Assert.Equal("削除", lblMode.Text)
        Key(frm, Keys.F5)
        Assert.Equal("フリー", lblMode.Text)

        Box(frm, "txtSIIRE").Text = "12"
        Key(frm, Keys.F3)
        Assert.Equal("0", Box(frm, "txtSIIRE").Text)

        ' F1 closes the form and writes the staff number to the settings as five digits, "00001".
        Key(frm, Keys.F1)
        Assert.True(frm.IsDisposed)
        Assert.Contains("<Xml担当者>00001</Xml担当者>", ReadSettings())
    End Sub

    <Fact>
    Public Sub ShiftReachesThePrintKeysOfPageTwo()
        Dim frm As mFrmH8107MT = StartMain()
        ' The queued handler closes the next form shown (the print screen), so the key press
        ' returns. Shift+F5 is key 17, 表示, which sets gintPrintType to 1.
        Answers.Enqueue(Sub(f) f.Close())
        gintPrintType = 0
        Key(frm, Keys.F5, blnShift:=True)
        Assert.Equal(1, gintPrintType)
        Key(frm, Keys.F1)
    End Sub

End Class
