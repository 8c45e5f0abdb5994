''' <summary>仕入先/品番/色番 to 商品コード, the product shown, and the input checks.</summary>
<Collection("Forms")>
Public Class LookupTests

    ''' <summary>
    ''' xUnit builds a new instance per test, so SYOHN is reseeded each time. The rows are a full
    ''' product, one with only BUMON and TEIKA set, and one carrying DELDATE.
    ''' </summary>
    Public Sub New()
        Sql("DELETE FROM SYOHN;" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,BUMON,COLONO,TANABAN,HKOSU,HCDATE,BHDATE,TEIKA,UKIN,DKIN,SSDATE,ESDATE) " &
            "VALUES (1,0,4512345678906,890,12345,67,12,3,1234,1500,20240115,20240201,1980,1580,980.5,20230101,20240301);" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,BUMON,TEIKA) VALUES (1,0,4500001000109,10,1,0,5,100);" &
            "INSERT INTO SYOHN (KAISYA,TENPO,CD,SIIRE,HINBAN_N,COLOR_N,DELDATE) VALUES (1,0,4500002000207,20,2,0,20240101)")
    End Sub

    <Fact>
    Public Sub KeysGiveTheCodeAndShowTheProduct_ASecondLookupShowsItsOwn()
        Dim frm As mFrmH8107MT = StartMain()
        ' 4512345678906 ends in the JAN check digit of 451234567890, the same pair JanCheckDigit
        ' tests.
        LookUp(frm, "890", "12345", "67")
        Assert.Equal("4512345678906", Box(frm, "txtSYOHN").Text)
        ' The display formats match the report: 1500 → "1,500", 980.5 → "980.50", 20240115 →
        ' "2024/01/15".
        Assert.Equal({"12", "3", "1234", "1,500", "2024/01/15", "2024/02/01", "1,980", "1,580", "980.50", "2023/01/01", "2024/03/01"},
                     {"txtBumon", "txtColoNo", "txtTANABAN", "txtHKOSU", "txtHCDATE", "txtBHDATE", "txtTEIKA", "txtUKIN", "txtDkin", "txtSSDATE", "txtESDATE"}.Select(Function(x) Box(frm, x).Text).ToArray())
        ' A found product locks the key boxes, opens the data boxes and switches to 変更. Only
        ' function keys 3, 7, 8 and 12 stay enabled.
        Assert.False(Box(frm, "txtSIIRE").Enabled)
        Assert.True(Box(frm, "txtTEIKA").Enabled)
        Assert.Equal("変更", frm.Controls.Find("lbl処理区分", True)(0).Text)
        Assert.Equal({3, 7, 8, 12}, Enumerable.Range(1, 20).Where(Function(i) frm.CntFP.mcntFPintF_FUNC(i)).ToArray())

        ' F3 resets the keys (MainScreenTests shows txtSIIRE going back to "0") before the second
        ' lookup.
        Key(frm, Keys.F3)
        ' An empty colour box is taken as 0. The boxes must show the second product's own values
        ' (5, 100), not leftovers from the first, and no message appears.
        LookUp(frm, "10", "1", "")
        Assert.Equal("0", Box(frm, "txtCOLORN").Text)
        Assert.Equal("4500001000109", Box(frm, "txtSYOHN").Text)
        Assert.Equal("5", Box(frm, "txtBumon").Text)
        Assert.Equal("100", Box(frm, "txtTEIKA").Text)
        Assert.Empty(Messages)
        Key(frm, Keys.F3)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub DeletedOrMissingProductIsNotShown()
        Dim frm As mFrmH8107MT = StartMain()
        ' A row with DELDATE set is treated like a missing one. Supplier 21 has no row at all, and
        ' both give the same message. Focus returns to txtSIIRE, and the data boxes stay disabled.
        LookUp(frm, "20", "2", "0")
        Assert.Equal({"商品はありませんでした。"}, Messages)
        Assert.Same(Box(frm, "txtSIIRE"), frm.ActiveControl)
        Assert.False(Box(frm, "txtTEIKA").Enabled)
        LookUp(frm, "21", "2", "0")
        Assert.Equal(2, Messages.Count)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub OutOfRangeKeepsTheFocusAndSkipsTheLookup()
        Dim frm As mFrmH8107MT = StartMain()
        ' 1000 is above the 1–999 range. The shared NnsErrValueSh flag is raised, then cleared by
        ' the valid 890 that follows.
        Enter(frm, "txtSIIRE", "1000")
        Assert.Equal({"入力は 1-999 です。"}, Messages)
        Assert.Same(Box(frm, "txtSIIRE"), frm.ActiveControl)
        Assert.True(NnsTextBox.NnsTextBox.NnsErrValueSh)
        Enter(frm, "txtSIIRE", "890")
        Assert.False(NnsTextBox.NnsTextBox.NnsErrValueSh)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub TextBoxRules()
        ' DATE8 accepts eight digits or a slashed date and rewrites both as yyyy/MM/dd. 0 becomes
        ' 0000/00/00. Feb 29 of the leap year 2024 passes, while Feb 30, month 13 and seven digits
        ' fail.
        Dim txtDate As New NnsTextBox.NnsTextBox With {.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE8, .NnsMaxByte = 10}
        For Each strCase As String() In {({"20240131", "2024/01/31"}), ({"2024/02/29", "2024/02/29"}), ({"0", "0000/00/00"})}
            txtDate.Text = strCase(0)
            Assert.True(txtDate.fncCheck())
            Assert.Equal(strCase(1), txtDate.Text)
        Next
        For Each strBad As String In {"2024/02/30", "20241301", "2024013"}
            txtDate.Text = strBad
            Assert.False(txtDate.fncCheck(), strBad)
        Next

        ' "12.5" is padded to "12.50". "12.555" has too many decimals, "1a" is not a number and
        ' 10000000 exceeds NnsMaxValue. "-1" fails until Nnsﾏｲﾅｽ and a negative NnsMinValue allow
        ' it.
        Dim txtMoney As New NnsTextBox.NnsTextBox With {.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC, .NnsFormat = "#,##0.00",
                                                        .NnsMaxValue = 9999999.99D, .NnsMaxByte = 9}
        txtMoney.Text = "12.5"
        Assert.True(txtMoney.fncCheck())
        Assert.Equal("12.50", txtMoney.Text)
        For Each strBad As String In {"12.555", "-1", "1a", "10000000"}
            txtMoney.Text = strBad
            Assert.False(txtMoney.fncCheck(), strBad)
        Next
        txtMoney.Nnsﾏｲﾅｽ = True
        txtMoney.NnsMinValue = -100
        txtMoney.Text = "-1"
        Assert.True(txtMoney.fncCheck())

        ' NnsMaxByte counts each kanji as two bytes here: "商品" fits 4, while "商品a" needs 5.
        Dim txtName As New NnsTextBox.NnsTextBox With {.NnsMaxByte = 4, .Text = "商品"}
        Assert.True(txtName.fncCheck())
        txtName.Text = "商品a"
        Assert.False(txtName.fncCheck())
    End Sub

    <Fact>
    Public Sub JanCheckDigit()
        Dim objJAN As New clsJAN.mclsJAN
        ' EAN-13 rule, worked for 451234567890: the odd-position digits sum to 29 and the even
        ' ones to 25 × 3 = 75. The total of 104 gives check digit 10 − 4 = 6.
        For Each lngCase As Long() In {({451234567890, 4512345678906}), ({450000100001, 4500001000017}), ({490123456789, 4901234567894})}
            objJAN.mlngInJAN = lngCase(0)
            objJAN.fncＪＡＮ_Chk_Add()
            Assert.Equal(lngCase(1), objJAN.mlngOutJAN)
        Next
    End Sub

End Class
