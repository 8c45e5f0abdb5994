Imports System.Reflection
Imports Oracle.DataAccess.Client

''' <summary>
''' Runs the program's forms inside the test: fresh shared objects and settings, keys through the
''' forms' own handlers, and a timer that answers the dialogs the program opens.
''' </summary>
Module TestHelper

    Public ReadOnly Messages As New List(Of String)              'texts of the message boxes shown
    Public ReadOnly Answers As New Queue(Of Action(Of Form))     'what to do with the next dialog
    Public ReadOnly MsgReplies As New Queue(Of DialogResult)     'answers to the next message boxes
    Private WithEvents mtmrDialog As Timer
    Private ReadOnly mlstAnswered As New List(Of Form)

    ''' <summary>Where the program reads INI\ from: the folder of the process, here the test host's.</summary>
    Private ReadOnly Property IniPath As String
        Get
            Return Path.Combine(Application.StartupPath, "INI")
        End Get
    End Property

    ''' <summary>Runs SQL on the test database.</summary>
    Public Sub Sql(ByVal strSQL As String)
        Using cnn As New OracleConnection("Server=localhost;Database=h8107mt;User ID=h8107mt;Password=h8107mt")
            cnn.Open()
            For Each strOne As String In strSQL.Split(";"c).Where(Function(x) x.Trim <> "")
                Call New OracleCommand(strOne, cnn).ExecuteNonQuery()
            Next
        End Using
    End Sub

    Public Function SqlValue(ByVal strSQL As String) As Object
        Using cnn As New OracleConnection("Server=localhost;Database=h8107mt;User ID=h8107mt;Password=h8107mt")
            cnn.Open()
            Return New OracleCommand(strSQL, cnn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>The settings file as shipped (beside the tests), with some elements changed.</summary>
    Public Sub WriteSettings(ParamArray strSet() As String)
        Dim strShipped As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "INI")
        Directory.CreateDirectory(IniPath)
        For Each strFile As String In Directory.GetFiles(strShipped)
            File.Copy(strFile, Path.Combine(IniPath, Path.GetFileName(strFile)), True)
        Next
        Dim strXml As String = File.ReadAllText(Path.Combine(strShipped, "初期設定.xml"))
        For intI As Integer = 0 To strSet.Length - 1 Step 2
            strXml = Text.RegularExpressions.Regex.Replace(strXml, "<" & strSet(intI) & ">.*</" & strSet(intI) & ">",
                                                             "<" & strSet(intI) & ">" & strSet(intI + 1) & "</" & strSet(intI) & ">")
        Next
        File.WriteAllText(Path.Combine(IniPath, "初期設定.xml"), strXml)
    End Sub

    Public Function ReadSettings() As String
        Return File.ReadAllText(Path.Combine(IniPath, "初期設定.xml"))
    End Function

    ''' <summary>Starts the main screen as Sub Main would, on fresh shared objects.</summary>
    Public Function StartMain(ParamArray strSet() As String) As mFrmH8107MT
        WriteSettings(strSet)
        gobjCommDB = New clsCommDB.mclsCommDB
        gobjTenpo = New clsTENPO.mclsTENPO
        gobjTanto = New clsTANTO.mclsTANTO
        gobjSyohn = New clsSYOHN.mclsSYOHN
        gobjSName = New clsSNAME.mclsSNAME
        gobjJAN = New clsJAN.mclsJAN
        gFrmMs_Get = New mFrmMs_Get
        gobjPassWord = New mFrmPassWord
        gFrmPrint = New mFrmH8107MT_Print
        Messages.Clear()
        MsgReplies.Clear()
        mlstAnswered.Clear()
        If mtmrDialog Is Nothing Then
            mtmrDialog = New Timer With {.Interval = 100}
            mtmrDialog.Start()
        End If
        Dim frm As New mFrmH8107MT
        frm.Show()
        Pump(800)
        Return frm
    End Function

    Public Sub Pump(ByVal intMs As Integer)
        Dim datEnd As Date = Now.AddMilliseconds(intMs)
        Do While Now < datEnd
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Function Box(ByVal frm As Control, ByVal strName As String) As TextBox
        Return CType(frm.Controls.Find(strName, True)(0), TextBox)
    End Function

    ''' <summary>A key as the form's KeyPreview handler receives it.</summary>
    Public Sub Key(ByVal frm As Form, ByVal keyCode As Keys, Optional ByVal blnShift As Boolean = False)
        Dim mthDown As MethodInfo = GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic)
        Dim mthUp As MethodInfo = GetType(Control).GetMethod("OnKeyUp", BindingFlags.Instance Or BindingFlags.NonPublic)
        If blnShift Then mthDown.Invoke(frm, {New KeyEventArgs(Keys.ShiftKey Or Keys.Shift)})
        mthDown.Invoke(frm, {New KeyEventArgs(keyCode Or If(blnShift, Keys.Shift, Keys.None))})
        If blnShift Then mthUp.Invoke(frm, {New KeyEventArgs(Keys.ShiftKey)})
        Pump(300)
    End Sub

    ''' <summary>Types into a box and leaves it, as Tab does.</summary>
    Public Sub Enter(ByVal frm As Form, ByVal strName As String, ByVal strText As String)
        Dim txt As TextBox = Box(frm, strName)
        txt.Focus()
        Pump(50)
        txt.Text = strText
        frm.SelectNextControl(txt, True, True, True, True)
        Pump(300)
    End Sub

    ''' <summary>仕入先, 品番 and 色番 typed in turn; leaving 色番 runs the lookup.</summary>
    Public Sub LookUp(ByVal frm As Form, ByVal strSiire As String, ByVal strHinban As String, ByVal strColor As String)
        Enter(frm, "txtSIIRE", strSiire)
        Enter(frm, "txtHINBANN", strHinban)
        Enter(frm, "txtCOLORN", strColor)
    End Sub

    Private Function Field(ByVal obj As Object, ByVal strName As String) As Object
        Return obj.GetType().GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(obj)
    End Function

    ''' <summary>Answer for the master search: the row with this code, or Escape when 0.</summary>
    Public Function Choose(ByVal lngCD As Long) As Action(Of Form)
        Return Sub(frm)
                   Dim lvw As ListView = frm.Controls.OfType(Of ListView)().First()
                   If lngCD = 0 Then
                       frm.Close()
                       Exit Sub
                   End If
                   lvw.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = CStr(lngCD)).Selected = True
                   frm.GetType().GetMethod("subChoose", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(frm, Nothing)
               End Sub
    End Function

    ''' <summary>Answer for the password dialog.</summary>
    Public Function Password(ByVal strPass As String) As Action(Of Form)
        Return Sub(frm)
                   CType(Field(frm, "txtPassWord"), TextBox).Text = strPass
                   frm.Close()
               End Sub
    End Function

    ''' <summary>Answer for the save dialog: the file name typed (Nothing keeps the given one), or cancel.</summary>
    Public Function SaveAs(ByVal strFile As String, Optional ByVal blnCancel As Boolean = False) As Action(Of Form)
        Return Sub(frm)
                   If blnCancel Then
                       frm.CancelButton.PerformClick()
                       Exit Sub
                   End If
                   If strFile IsNot Nothing Then
                       Dim cbo As ComboBox = FindAll(frm).OfType(Of ComboBox)().First(Function(x) x.Text.Contains("H8107MT"))
                       cbo.Text = strFile
                   End If
                   FindAll(frm).OfType(Of Button)().First(Function(x) x.Text.Replace("&", "") = "Save").PerformClick()
               End Sub
    End Function

    Private Function FindAll(ByVal ctl As Control) As IEnumerable(Of Control)
        Return ctl.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(FindAll(x)))
    End Function

    ''' <summary>Answers each dialog that is shown: message boxes default to Yes/OK.</summary>
    Private Sub mtmrDialog_Tick(sender As Object, e As EventArgs) Handles mtmrDialog.Tick
        For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not frm.Visible OrElse Not frm.Modal OrElse mlstAnswered.Contains(frm) Then Continue For
            Dim strType As String = frm.GetType().Name
            If strType = "MessageBoxForm" Then
                Messages.Add(CStr(Field(frm, "msgbox_text")))
                mlstAnswered.Add(frm)
                If MsgReplies.Count > 0 Then
                    frm.DialogResult = MsgReplies.Dequeue()
                Else
                    frm.DialogResult = If(CType(Field(frm, "msgbox_buttons"), MessageBoxButtons) = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK)
                End If
            ElseIf strType = "DialogForm" OrElse frm.GetType().Assembly Is GetType(mFrmH8107MT).Assembly Then
                If Answers.Count = 0 Then Continue For
                mlstAnswered.Add(frm)
                Answers.Dequeue()(frm)
            End If
        Next
        mlstAnswered.RemoveAll(Function(x) Not x.Visible)
    End Sub

End Module
