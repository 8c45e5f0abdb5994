''' <summary>The 担当者 and 仕入先 searches opened by the main screen, and the password check.</summary>
<Collection("Forms")>
Public Class SearchTests

    ''' <summary>
    ''' Each test starts from these rows; only company 1 staff appear in the list checked below, and
    ''' 鈴木 一郎's 1234 and 5 are the password and level the second test expects.
    ''' </summary>
    Public Sub New()
        Sql("DELETE FROM TANTO; DELETE FROM SIIRE;" &
            "INSERT INTO TANTO VALUES (1,1,'山田 太郎',0,9),(1,2,'佐藤 花子',0,1),(1,3,'鈴木 一郎',1234,5),(2,4,'他社 四郎',0,1);" &
            "INSERT INTO SIIRE VALUES (1,10,'東京商事'),(1,890,'名古屋繊維'),(2,20,'他社仕入')")
    End Sub

    ''' <summary>
    ''' The tests skip the panel's first eight name entries and compare the staff code and name that
    ''' follow them.
    ''' </summary>
    Private Function Head(ByVal frm As Form) As String()
        Return CType(frm.Controls.Find("CntHP", True)(0), cntHaedPanel.cntHeadPanel).mcntHP_NAME
    End Function

    <Fact>
    Public Sub UnknownStaffOpensTheSearch_TheChoiceIsSaved()
        Dim strSeen As String = ""
        Dim strRows As String = ""
        ' Runs while startup shows the staff search, recording the master number and the staff
        ' code joined without a separator.
        Answers.Enqueue(Sub(f)
                            strSeen = CStr(gFrmMs_Get.mintInMaster) & gobjTanto.mlngCD
                            strRows = String.Join(",", f.Controls.OfType(Of ListView)().First().Items.Cast(Of ListViewItem)().Select(Function(x) x.Text & x.SubItems(1).Text))
                            Choose(2)(f)
                        End Sub)
        ' Code 7 has no staff row, so startup opens the search; the answer is queued first because
        ' the dialog appears while StartMain pumps.
        Dim frm As mFrmH8107MT = StartMain("Xml担当者", "7")
        Assert.Equal("147", strSeen)
        Assert.Equal("1山田 太郎,2佐藤 花子,3鈴木 一郎", strRows)
        Assert.Equal({"2", "佐藤 花子"}, Head(frm).Skip(8).ToArray())
        Key(frm, Keys.F1)
        Assert.Contains("<Xml担当者>00002</Xml担当者>", ReadSettings())
    End Sub

    <Fact>
    Public Sub StaffWithPasswordIsAskedForIt_AWrongOneSearchesAgain()
        Answers.Enqueue(Choose(3))
        ' A wrong password gives one message and reopens the search, which then takes the last two
        ' answers.
        Answers.Enqueue(Password("9999"))
        Answers.Enqueue(Choose(3))
        Answers.Enqueue(Password("1234"))
        Dim frm As mFrmH8107MT = StartMain("Xml担当者", "0")
        Assert.Equal({"パスワードが違います。担当者入力できません"}, Messages)
        Assert.Empty(Answers)
        Assert.Equal({"3", "鈴木 一郎"}, Head(frm).Skip(8).ToArray())
        Assert.Equal(5, gintIni担当Level)
        Key(frm, Keys.F1)
    End Sub

    <Fact>
    Public Sub HomeOnSupplierSearchesIt()
        Dim frm As mFrmH8107MT = StartMain()
        Box(frm, "txtSIIRE").Focus()
        Answers.Enqueue(Choose(0))
        Key(frm, Keys.Home)
        Assert.Equal("0", Box(frm, "txtSIIRE").Text)
        Assert.Empty(Answers)

        Box(frm, "txtSIIRE").Focus()
        Answers.Enqueue(Choose(890))
        Key(frm, Keys.Home)
        Assert.Equal("890", Box(frm, "txtSIIRE").Text)
        Assert.Equal(8, gFrmMs_Get.mintInMaster)
        Key(frm, Keys.F1)

        ' With Xml検索 set to 1, Home leaves the queued answer unused, so it is cleared before it
        ' can reach a later dialog.
        frm = StartMain("Xml検索", "1")
        Box(frm, "txtSIIRE").Focus()
        Answers.Enqueue(Choose(10))
        Key(frm, Keys.Home)
        Assert.Single(Answers)
        Answers.Clear()
        Key(frm, Keys.F1)
    End Sub

End Class
