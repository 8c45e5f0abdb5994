' Runs a Windows Forms screen that loads one product record from a supplier, item and color code,
' lets the user change or delete it, and writes the result to an Oracle database through shared
' helper objects. Load starts the common environment, opens the database and hands that one
' connection to every helper; sub画面定義_Read then reads the XML screen definition into per-item data
' and hooks each input box. Shown builds the header and the function-key panel, resets the screen
' and keeps asking until a valid staff code is set. Leaving txtCOLORN builds the product code and
' loads the record, and the 実行 key confirms and writes it. Most key presses end by returning the
' screen to the code-entry state.
Imports System.Xml.Serialization

Public Class mFrmH8107MT
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Current processing mode, one of the constants below. sub処理区分画面設定 colors the form from it,
    ''' and sub実行処理 uses it to choose between update and delete.
    ''' </summary>
    Private mint処理区分 As Integer
    Const フリー As Integer = 0
    Const 新規 As Integer = 1
    Const 変更 As Integer = 2
    Const 削除 As Integer = 3
    Const 出力 As Integer = 4
    Const 印字 As Integer = 5
    Const 設定 As Integer = 6

    '***********************************************************************************************
    '*  【機能】　項目情報の定義
    '*  【引数】　
    '***********************************************************************************************
    Dim mintMax_項目 As Integer = 72                                    '項目数
    ''' <summary>
    ''' One entry per item of the screen definition. A VB array declared with (72) has 73 slots, 0
    ''' to 72, which matches the 73 fields of XmlData that sub画面定義_Read copies in order.
    ''' </summary>
    Dim mudt項目Data(mintMax_項目) As 項目                              '項目情報
    Public mbln有効(mintMax_項目) As Boolean                            '項目が有効かを保つフラグ
    '
    '***********************************************************************************************
    '*  【機能】　項目情報を保つための構造体
    '*  【引数】　
    '***********************************************************************************************
    Structure 項目
        ''' <summary>
        ''' Only mstrName, mintTag, mintHome and mstrMemo1 are filled by sub画面定義_Read. mintTag
        ''' selects the input check in sub入力制限, mintHome chooses the lookup opened by the Home key
        ''' (0 means none), and mstrMemo1 is shown in lblMemo1 while the box has focus.
        ''' </summary>
        Dim mstrName As String
        Dim mintLevel As Integer
        Dim mintTag As Integer
        Dim mintLine As Integer
        Dim mintPos1 As Integer
        Dim mintPos2 As Integer
        Dim mintPos3 As Integer
        Dim mintPos4 As Integer
        Dim mintIndex As Integer       '画面項目の並び(0～)
        Dim mintTabStop As Integer     '画面遷移制御(0:cntFPにフォーカス移動 1:次項目へ移動)
        Dim mintHome As Integer
        Dim mstrNewSet As String
        Dim mstrMemo1 As String        '№を入れると文字がブルーに変わる
        Dim mstrMemo2 As String
    End Structure

    ''' <summary>
    ''' Set by the 中止 key, whether it comes from the mouse event or the key event. The Leave check
    ''' that runs as focus moves off a box then skips its range test once.
    ''' </summary>
    Public mbln中止 As Boolean = False                                  ' True中止;CanClick=True（実行）
    ''' <summary>
    ''' Relative path that sub画面定義_Read appends to the startup folder; the file must deserialize as
    ''' XmlData.
    ''' </summary>
    Dim mstr画面定義_File As String = "\INI\H8107MT_商品ﾏｽﾀﾒﾝﾃ.xml" '仮にのセット
    Dim mstrXml画面定義_File As String
    Dim Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

    ''' <summary>
    ''' Each field holds one item's comma-separated definition: name, tag, Home lookup number and
    ''' memo. The order of the fields sets the item index, so inserting a field shifts every later
    ''' item and its mapping to a box.
    ''' </summary>
    Public Structure XmlData
        Public Xml名称 As String
        Public Xml店舗 As String
        Public XmlCD As String
        Public XmlNM As String
        Public XmlKANA As String
        Public Xml仕入5 As String
        Public Xml仕入6 As String
        Public Xml仕入7 As String
        Public Xml仕入8 As String
        Public Xml仕入9 As String
        Public Xml仕入10 As String
        Public Xml仕入11 As String
        Public Xml仕入12 As String
        Public Xml仕入13 As String
        Public Xml仕入14 As String
        Public Xml仕入15 As String
        Public Xml仕入16 As String
        Public Xml仕入17 As String
        Public Xml仕入18 As String
        Public Xml仕入19 As String
        Public Xml仕入20 As String
        Public Xml仕入21 As String
        Public Xml仕入22 As String
        Public Xml仕入23 As String
        Public Xml仕入24 As String
        Public Xml仕入25 As String
        Public Xml仕入26 As String
        Public Xml仕入27 As String
        Public Xml仕入28 As String
        Public Xml仕入29 As String
        Public Xml仕入30 As String
        Public Xml仕入31 As String
        Public Xml仕入32 As String
        Public Xml仕入33 As String
        Public Xml仕入34 As String
        Public Xml仕入35 As String
        Public Xml仕入36 As String
        Public Xml仕入37 As String
        Public Xml仕入38 As String
        Public Xml仕入39 As String
        Public Xml仕入40 As String
        Public Xml仕入41 As String
        Public Xml仕入42 As String
        Public Xml仕入43 As String
        Public Xml仕入44 As String
        Public Xml仕入45 As String
        Public Xml仕入46 As String
        Public Xml仕入47 As String
        Public Xml仕入48 As String
        Public Xml仕入49 As String
        Public Xml仕入50 As String
        Public Xml仕入51 As String
        Public Xml仕入52 As String
        Public Xml仕入53 As String
        Public Xml仕入54 As String
        Public Xml仕入55 As String
        Public Xml仕入56 As String
        Public Xml帳合先 As String
        Public Xml支払58 As String
        Public Xml支払59 As String
        Public Xml支払60 As String
        Public Xml支払61 As String
        Public Xml支払62 As String
        Public Xml支払63 As String
        Public Xml値引期間64 As String
        Public Xml値引期間65 As String
        Public Xml為替端数66 As String
        Public Xml為替少数67 As String
        Public Xml大分類68 As String
        Public Xml国産69 As String
        Public Xmlまとめ70 As String
        Public Xml担当者71 As String
        Public Xml集計区分72 As String
    End Structure

    Public mXml画面定義 As New XmlData

    ''' <summary>
    ''' Built for XmlData, so the definition file's root element and child element names must match
    ''' this structure and its field names.
    ''' </summary>
    Dim serializer As XmlSerializer = New XmlSerializer(GetType(XmlData))

    '---------------------------------------------------------------------
    '  テキストボックス、ラベルの配列
    '---------------------------------------------------------------------
    Dim cntTextBox(mintMax_項目) As NnsTextBox.NnsTextBox
    Dim cntlbl(mintMax_項目) As Label
    Dim cntlbl2(mintMax_項目) As Label
    ''' <summary>
    ''' Enabled flags for the function keys, indexed by the F constants below. subFkey_Function
    ''' copies them to the panel, so a change shows only after that call.
    ''' </summary>
    Dim Fkey(24) As Boolean
    '
    Private mblnChk_Cancel As Boolean
    ''' <summary>
    ''' Set while a staff check is pending or has failed. It is cleared by subTANTO_OK, sub判定_Get
    ''' and subResetErr.
    ''' </summary>
    Private mblnERR_On As Boolean
    Private mblnFButton_On As Boolean
    Dim mconCONTROL As New System.Windows.Forms.Control
    Dim mlbl処理区分 As New System.Windows.Forms.Label
    Private mintSIIRE As Integer                                                        ' 英数部分だけエラーメッセージ表示用
    ''' <summary>
    ''' Set when the range check in sub入力制限 rejects a value. The 実行 key then moves focus on from the
    ''' last box instead of writing.
    ''' </summary>
    Dim mblnMsgErrFlag As Boolean                                                       '2012/04/05
    ''' <summary>
    ''' mintTag of the box most recently left. subResetErr and the 実行 key use it as an index into
    ''' cntTextBox, and a value of 0 means no box.
    ''' </summary>
    Dim mintLastControl As Integer

    '-----------------------------------------------------------------------------
    ' Cntfkeypanel.vbのpublicの値と合わせる
    '----------------------------------------------------------------------------
    Const F終了 As Integer = 1
    ''' <summary>
    ''' These numbers are positions in the function-key panel and in Fkey. Frm_KeyDown turns F1 to
    ''' F24 into 1 to 24, so F3 arrives as F中止 and F12 as F実行.
    ''' </summary>
    Const F中止 As Integer = 3
    Const Fフリー As Integer = 5
    Const F新規 As Integer = 6
    Const F変更 As Integer = 7
    Const F削除 As Integer = 8
    Const F出力 As Integer = 9

    Const F検索 As Integer = 11
    Const F実行 As Integer = 12
    Const F担当 As Integer = 13
    Const F設定 As Integer = 17
    Public Const F郵便 As Integer = 22


    Const F印刷 As Integer = 17
    Const F即印刷 As Integer = 18
    Const ＦＰＤＦ As Integer = 19
    Const ＦＣＳＶ As Integer = 20

    Public mudtItemNM(mintMax_項目) As String

    ''' <summary>
    ''' Load replaces this with the connection opened through gobjCommDB, so Fnc変更処理 and Fnc削除処理
    ''' begin their transactions on that shared connection.
    ''' </summary>
    Public mcnnMate As New Oracle.DataAccess.Client.OracleConnection
    Public mtrnOracle As Oracle.DataAccess.Client.OracleTransaction
    Public mcmdMate As New Oracle.DataAccess.Client.OracleCommand
    Public mdrdMate As Oracle.DataAccess.Client.OracleDataReader

    ''' <summary>
    ''' アプリケーションのメイン エントリ ポイントです。
    ''' </summary>
    ''' <remarks></remarks>
    <STAThread()> _
    Public Shared Sub Main()
        '
        Dim mFrmM As New H8107MT.mFrmH8107MT
        ' Runs the message loop until the form closes. Load, Shown and all key events happen
        ' inside this call.
        Application.Run(mFrmM)

    End Sub

    Private Sub mFrmH8107MT_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        '--- 担当者、パスワードの記憶
        gobjCommDB.Xml初期設定.Xml担当者 = Format(glngIni担当者, "00000")
        gobjCommDB.Xml初期設定.Xml担当Level = Format(gintIni担当Level, "0")
        gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast = gstrIniCSV_WRITE_PATHLast

        gobjCommDB.psb共通終了()

        ' The shared connection is closed after psb共通終了 and before the helper references are
        ' released.
        gobjCommDB.mcnnMate.Close()

        gobjCommDB = Nothing
        gobjTenpo = Nothing
        gobjTanto = Nothing
        gobjSyohn = Nothing
        gobjSName = Nothing
        gobjJAN = Nothing
        gFrmMs_Get = Nothing
        ' Unlike the other globals, which are only set to Nothing, the print form is disposed.
        gFrmPrint.Dispose()
    End Sub

    ''' <summary>
    ''' Mono's Form.Close validates every box through this method, which would run the 色番 lookup
    ''' on F1; the boxes are checked as they are left, so closing takes them as they are.
    ''' </summary>
    Public Overrides Function ValidateChildren() As Boolean
        Return True
    End Function

    Private Sub mFrmH8107MT_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Add 20230828 "Sample"の VERを削除 ------------------------------------------
        gstrVER = "Ver " & Me.ProductVersion
        ' ----------------------------------------------------------------------------
        gstrAPL_PATH = Application.StartupPath
        ' The common object gets the startup folder before pfc共通開始 is called.
        gobjCommDB.mstrPATH = gstrAPL_PATH

        ' 共通処理開始
        If (gobjCommDB.pfc共通開始(Nothing) = False) Then
            MsgBox("プログラム開始できませんでした。強制終了します。")
            ' End stops the process at once, so none of the later Load steps run.
            Me.Dispose()
            End

            Exit Sub
        End If
        ' データベースオープン
        If (gobjCommDB.pfcDBOpen = False) Then
            MsgBox("データベースに接続できませんでした。強制終了します。")
            Me.Dispose()
            End

            Exit Sub
        End If
        '--------------------------------------------------------------------------------------
        ' 共通処理から出力帳票に必要となる接続データベースを取得
        mcnnMate = gobjCommDB.mcnnMate
        ' The form's mcnnMate and every helper receive the same connection before the その他名 lookup
        ' below uses it, so all reads and later writes go through one connection.
        gobjTenpo.mcnnMate = gobjCommDB.mcnnMate
        gobjTanto.mcnnMate = gobjCommDB.mcnnMate
        gobjSyohn.mcnnMate = gobjCommDB.mcnnMate
        gobjSName.mcnnMate = gobjCommDB.mcnnMate
        gFrmMs_Get.mcnnMate = gobjCommDB.mcnnMate

        gFrmPrint.mcnnMate = gobjCommDB.mcnnMate
        '--------------------------------------------------------------------------------------
        gobjTenpo.mobjcommDB = gobjCommDB
        gobjTanto.mobjcommDB = gobjCommDB
        gobjSyohn.mobjcommDB = gobjCommDB
        gobjSName.mobjcommDB = gobjCommDB
        gFrmMs_Get.mobjCmn = gobjCommDB                                     '共通クラスの設定

        ' pfcGetSysdate fills mintSYSDATE and mintSYSDATE_Time, which are kept as the start date
        ' and time.
        gobjCommDB.pfcGetSysdate()
        gintSTART_Date = gobjCommDB.mintSYSDATE
        gintSTART_Time = gobjCommDB.mintSYSDATE_Time

        ' Each setting is held as text. CInt, CLng and CBool throw if a value cannot be converted,
        ' and that exception ends Load.
        gintIni会社 = CInt(gobjCommDB.Xml初期設定.Xml会社)
        gintIni店舗 = CInt(gobjCommDB.Xml初期設定.Xml店舗)

        gstrIni名称 = gobjCommDB.Xml初期設定.Xml名称
        gintIni端末 = CInt(gobjCommDB.Xml初期設定.Xml端末)
        gstrIni端末名称 = gobjCommDB.Xml初期設定.Xml端末名称

        glngIni担当者 = CLng(gobjCommDB.Xml初期設定.Xml担当者)
        gintInt複数起動 = CInt(gobjCommDB.Xml初期設定.Xml複数起動)

        gstrIniオラクル = gobjCommDB.Xml初期設定.Xmlオラクル

        gstrIniCSV_READ_PATH = gobjCommDB.Xml初期設定.XmlCSV_READ_PATH
        gstrIniCSV_READ_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_READ_PATHLast
        gintIniCSV_READ_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_READ_Last)

        gstrIniCSV_WRITE_PATH = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATH
        gstrIniCSV_WRITE_PATHLast = gobjCommDB.Xml初期設定.XmlCSV_WRITE_PATHLast
        gintIniCSV_WRITE_Last = CInt(gobjCommDB.Xml初期設定.XmlCSV_WRITE_Last)

        gstrIniEXCEL_PATH = gobjCommDB.Xml初期設定.XmlEXCEL_PATH
        gstrIniPDF_PATH = gobjCommDB.Xml初期設定.XmlPDF_PATH
        gstrIniLOG_PATH = gobjCommDB.Xml初期設定.XmlLOG_PATH
        gstrIniLOG = gobjCommDB.Xml初期設定.XmlLOG

        gintIni端末Level = CInt(gobjCommDB.Xml初期設定.Xml端末Level)
        gintIni担当Level = CInt(gobjCommDB.Xml初期設定.Xml担当Level)
        gintIniメンテMode = CInt(gobjCommDB.Xml初期設定.XmlメンテMode)
        gblnIni実行chk = CBool(gobjCommDB.Xml初期設定.Xml実行チェック)
        gintIniSuperPassWord = CInt(gobjCommDB.Xml初期設定.XmlSuperPassWord)
        gintIniPrintNo = CInt(gobjCommDB.Xml初期設定.XmlPrintNo)
        gintIni検索 = CInt(gobjCommDB.Xml初期設定.Xml検索)

        ' JAN番号頭
        gintJanHead = 0
        ' gintJanHead stays 0 unless the その他名 lookup with main 999 and sub 48 succeeds. It becomes
        ' the leading part of every product code built in txtCOLORN_Validated.
        With gobjSName
            .mudtSNAME(0).mintKAISYA = gintIni会社
            .mudtSNAME(0).mintMAIN = 999
            .mudtSNAME(0).mlngSUB = 48

            If (.fncその他名_get = True) Then
                gintJanHead = .mudtSNAME(0).mdecVALUE1
            End If

        End With

        ' Runs last in Load, so the boxes are hooked before Shown moves focus into them.
        Call sub画面定義_Read()

    End Sub

    '***********************************************************************************************
    '*  【機能】　画面定義ファイルの読込み（項目ごとに 名称,Tag,Home,メモ）と入力ボックスの登録
    '***********************************************************************************************
    Private Sub sub画面定義_Read()
        ' The file is opened from the startup folder; a missing file or XML that does not match
        ' XmlData throws out of Load.
        Dim intI As Integer = 0

        mstrXml画面定義_File = gstrAPL_PATH & mstr画面定義_File
        Using sr As New System.IO.StreamReader(mstrXml画面定義_File)
            mXml画面定義 = CType(serializer.Deserialize(sr), XmlData)
        End Using
        ' Fields are read in the order GetFields returns them, and intI counts up from 0, so the
        ' n-th field fills mudt項目Data(n).
        For Each fld As System.Reflection.FieldInfo In GetType(XmlData).GetFields()
            ' Appending ",,," gives at least four parts even for an empty or missing field, so
            ' strItem(3) always exists; Val turns blank or non-numeric text into 0. For
            ' "名称,15,0,説明" the parts are name 名称, Tag 15, Home 0 (no lookup) and memo 説明.
            Dim strItem() As String = (CStr(fld.GetValue(mXml画面定義)) & ",,,").Split(","c)
            mudt項目Data(intI).mstrName = strItem(0)
            mudt項目Data(intI).mintTag = CInt(Val(strItem(1)))
            mudt項目Data(intI).mintHome = CInt(Val(strItem(2)))
            mudt項目Data(intI).mstrMemo1 = strItem(3)
            intI += 1
        Next

        ' Only boxes placed directly on the form are found, so a box inside a panel or group box
        ' is not registered. Each box's Tag must be an integer from 0 to 72, because it indexes
        ' cntTextBox.
        For Each ctl As Control In Me.Controls
            If TypeOf ctl Is NnsTextBox.NnsTextBox Then
                cntTextBox(CInt(ctl.Tag)) = ctl
                ' GotFocus shows the memo, Leave runs the input checks, and MouseClick selects the
                ' whole text.
                AddHandler ctl.GotFocus, AddressOf subTextBox_GotFocus
                AddHandler ctl.Leave, AddressOf subTextBox_Leave
                AddHandler ctl.MouseClick, AddressOf subTextBox_MouseClick
            End If
        Next
    End Sub

    ''' <summary>
    ''' フォームが表示された時に実行されます。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Frm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        gstrVER = "Ver " & Me.ProductVersion

        'フォームの内部を初期化
        CntHP.mcntHP_Init()
        '       ファンクションキーパネルの内部を初期化
        CntFP.mcntFP_Init()

        '
        Me.Text = " "
        ' Slots 0 to 8 hold the title, program id, version, and labels with values for store,
        ' terminal and staff. Slot 8 is later read back as the staff code, and slot 9 receives the
        ' staff name or an error text.
        With CntHP
            .mcntHP_NAME(0) = "商品マスタ メンテナンス"
            .mcntHP_NAME(1) = gstrPGMID
            .mcntHP_NAME(2) = gstrVER
            .mcntHP_NAME(3) = "店舗番号:"
            .mcntHP_NAME(4) = gintIni店舗
            .mcntHP_NAME(5) = "端末番号:"
            .mcntHP_NAME(6) = gintIni端末
            .mcntHP_NAME(7) = "担当者:"
            .mcntHP_NAME(8) = glngIni担当者
            .mcntHP_Disp()
            gHeaderTitle = .mcntHP_NAME(0)
        End With

        ' Each key gets an enabled flag, a key label, a button caption and two colors. The flags
        ' set here are only defaults, because sub画面初期化 rewrites Fkey and pushes it to the panel.
        With CntFP

            ' 個々で設定が必要な定義
            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(F終了) = True
            .mcntFPstrL_NAME(F終了) = "F" & F終了
            .mcntFPstrB_NAME(F終了) = "終了"
            .mcntFPcolBColor(F終了) = System.Drawing.Color.LightCoral
            .mcntFPcolFColor(F終了) = System.Drawing.Color.Black
            '
            .mcntFPintF_FUNC(F中止) = False
            .mcntFPstrL_NAME(F中止) = "F" & F中止
            .mcntFPstrB_NAME(F中止) = "中止"
            .mcntFPcolBColor(F中止) = System.Drawing.Color.LightPink
            .mcntFPcolFColor(F中止) = System.Drawing.Color.Red
            '
            .mcntFPintF_FUNC(Fフリー) = True
            .mcntFPstrL_NAME(Fフリー) = "F" & Fフリー
            .mcntFPstrB_NAME(Fフリー) = "フリー"
            .mcntFPcolBColor(Fフリー) = gcolBフリー
            .mcntFPcolFColor(Fフリー) = gcolFフリー
            '
            .mcntFPintF_FUNC(F新規) = True
            .mcntFPstrL_NAME(F新規) = "F" & F新規
            .mcntFPstrB_NAME(F新規) = "新規"
            .mcntFPcolBColor(F新規) = gcolB新規
            .mcntFPcolFColor(F新規) = gcolF新規
            '
            .mcntFPintF_FUNC(F変更) = True
            .mcntFPstrL_NAME(F変更) = "F" & F変更
            .mcntFPstrB_NAME(F変更) = "変更"
            .mcntFPcolBColor(F変更) = gcolB変更
            .mcntFPcolFColor(F変更) = gcolF変更
            '
            .mcntFPintF_FUNC(F削除) = True
            .mcntFPstrL_NAME(F削除) = "F" & F削除
            .mcntFPstrB_NAME(F削除) = "削除"
            .mcntFPcolBColor(F削除) = gcolB削除
            .mcntFPcolFColor(F削除) = gcolF削除
            '
            .mcntFPintF_FUNC(F出力) = True
            .mcntFPstrL_NAME(F出力) = "F" & F出力
            .mcntFPstrB_NAME(F出力) = "出力"
            .mcntFPcolBColor(F出力) = gcolB印字
            .mcntFPcolFColor(F出力) = gcolF印字
            '
            .mcntFPintF_FUNC(F検索) = False
            .mcntFPstrL_NAME(F検索) = "F" & F検索
            .mcntFPstrB_NAME(F検索) = "検索"
            .mcntFPcolBColor(F検索) = System.Drawing.Color.LightGray
            .mcntFPcolFColor(F検索) = System.Drawing.Color.Black

            .mcntFPintF_FUNC(F実行) = False
            .mcntFPstrL_NAME(F実行) = "F" & F実行
            .mcntFPstrB_NAME(F実行) = "実行"
            .mcntFPcolBColor(F実行) = System.Drawing.Color.WhiteSmoke
            .mcntFPcolFColor(F実行) = System.Drawing.Color.DarkGreen

            .mcntFPintF_FUNC(F担当) = True
            .mcntFPstrL_NAME(F担当) = "F1 "
            .mcntFPstrB_NAME(F担当) = "担当者"
            .mcntFPcolBColor(F担当) = System.Drawing.Color.LightGray
            .mcntFPcolFColor(F担当) = System.Drawing.Color.Black

            .mcntFPintF_FUNC(F設定) = True
            .mcntFPstrL_NAME(F設定) = "F5 "
            .mcntFPstrB_NAME(F設定) = "設定"
            .mcntFPcolBColor(F設定) = System.Drawing.Color.LightGray
            .mcntFPcolFColor(F設定) = System.Drawing.Color.Black

            .mcntFPintF_FUNC(F郵便) = False
            ' Slot 22 is labelled F10 on the panel and starts disabled.
            .mcntFPstrL_NAME(F郵便) = "F" & 10
            .mcntFPstrB_NAME(F郵便) = "郵便登録"
            .mcntFPcolBColor(F郵便) = gcolB削除
            .mcntFPcolFColor(F郵便) = gcolF削除


            ' ---------------------------------------------------------------------------
            ' 帳票出力ボタンの追加

            '      ＊（使用する）の場合：True,Trueに設定する
            CntFP.mcntFPintF_FUNC(F印刷) = True
            CntFP.mcntFPstrL_NAME(F印刷) = "F5"
            CntFP.mcntFPstrB_NAME(F印刷) = "表示"
            CntFP.mcntFPcolBColor(F印刷) = gcolB表示
            CntFP.mcntFPcolFColor(F印刷) = gcolF表示
            '
            CntFP.mcntFPintF_FUNC(F即印刷) = True
            CntFP.mcntFPstrL_NAME(F即印刷) = "F6"
            CntFP.mcntFPstrB_NAME(F即印刷) = "即印字"
            CntFP.mcntFPcolBColor(F即印刷) = gcolB即印字
            CntFP.mcntFPcolFColor(F即印刷) = gcolF即印字

            ' ＰＤＦは本当は外部に出力を、／ Ｆ20追加　
            ' 2024/6/10
            CntFP.mcntFPintF_FUNC(ＦＰＤＦ) = True
            CntFP.mcntFPstrL_NAME(ＦＰＤＦ) = "F7"
            CntFP.mcntFPstrB_NAME(ＦＰＤＦ) = "ＰＤＦ"
            CntFP.mcntFPcolBColor(ＦＰＤＦ) = gcolBＰＤＦ
            CntFP.mcntFPcolFColor(ＦＰＤＦ) = gcolFＰＤＦ
            '
            ' ＣＳＶは本当は外部に出力を、　／ Ｆ20追加  
            ' 2024/6/10
            CntFP.mcntFPintF_FUNC(ＦＣＳＶ) = True
            CntFP.mcntFPstrL_NAME(ＦＣＳＶ) = "F8"
            CntFP.mcntFPstrB_NAME(ＦＣＳＶ) = "ＣＳＶ"
            CntFP.mcntFPcolBColor(ＦＣＳＶ) = gcolBＣＳＶ
            CntFP.mcntFPcolFColor(ＦＣＳＶ) = gcolFＣＳＶ
            ' -------------------------------------------------------------------------

        End With

        '
        Fkey = CntFP.mcntFPintF_FUNC
        ' Fkey now refers to the panel's flag array, which sub画面初期化 edits and hands back. This
        ' call redraws the panel with the defaults.
        CntFP.cntsubFP_Disp(F終了)

        '
        mint処理区分 = フリー
        ' The screen starts in フリー; sub画面初期化 may replace this with the configured maintenance
        ' mode.
        Call sub処理区分画面設定()

        '
        Call sub画面初期化()

        ' The first check runs without a password (False). Afterwards header slot 8 is rewritten
        ' from glngIni担当者, and the loop repeats until it holds a code above 0. CLng throws if the
        ' slot holds text that is not numeric.
        mblnChk_Cancel = False
        Call subTANTO_Get(False)                            '担当者処理_Get
        CntHP.mcntHP_NAME(8) = CStr(glngIni担当者)      '中止した時のため再設定する
        Do While CLng(CntHP.mcntHP_NAME(8)) <= 0
            Call subTANTO_Get(False)                        '担当者処理_Get
        Loop

        '---------------------------------------------------------------------------------------
        Call CntHP.mcntHP_Disp()
        txtSIIRE.Focus()
        txtSIIRE.Enabled = True


    End Sub

    Private Sub subFkey_Function()

        ' Copies Fkey to the panel and redraws it; every change to Fkey needs this call before it
        ' shows.
        CntFP.mcntFPintF_FUNC = Fkey
        CntFP.cntsubFP_Disp(F終了)

    End Sub

    '----------------------------------------------------------
    '   テキストボックスにフォーカスが入った時
    '----------------------------------------------------------
    Private Sub subTextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim intI As Integer
        ' The box's own Tag, not the item's mintTag, selects the memo.
        With CType(sender, NnsTextBox.NnsTextBox)
            intI = CInt(.Tag)
            lblMemo1.Text = mudt項目Data(intI).mstrMemo1

        End With
    End Sub

    '*** 位置にしたがってＦキー押されたかをチェック
    Private Sub CntFP_cntFkey_Mouse(ByVal e As Boolean, ByVal intI As Integer) Handles CntFP.cntFkey_Mouse

        ' A False event resets the cancel and button flags, so a value from an earlier press is
        ' not left behind.
        If e = False Then
            mblnChk_Cancel = False                'こぼれ玉の対策
            mblnFButton_On = False                  '2012/04/05 追加
            Exit Sub
        End If
        ' 中止の時
        If intI = F中止 Then
            ' sub入力制限 consumes the flag and skips its range check once.
            mbln中止 = True
        End If

        Exit Sub


    End Sub

    '----------------------------------------------------------
    '   テキストボックスでフォーカス外れた時入力チェック
    '----------------------------------------------------------
    Private Sub subTextBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim intI_Tab As Integer
        Dim intI_Txt As Integer

        ' Records the control that now has focus, which is where the user is going. sub処理区分画面設定
        ' refocuses it after a mode change.
        mconCONTROL = Me.ActiveControl
        With CType(sender, NnsTextBox.NnsTextBox)
            intI_Txt = CInt(.Tag)
            ' The check number is the item's mintTag from the definition file, not the box Tag.
            ' sub入力制限 focuses cntTextBox(mintTag) on error, so focus returns to the right box only
            ' when the two numbers agree.
            intI_Tab = mudt項目Data(intI_Txt).mintTag
            ' 入力チェック
            Call sub入力制限(CType(sender, NnsTextBox.NnsTextBox), intI_Tab)
            Call sub入力form(CType(sender, NnsTextBox.NnsTextBox), intI_Tab)

            ' Kept so that subResetErr and the 実行 key can reach the last box that was checked.
            mintLastControl = intI_Tab

        End With

    End Sub

    Private Sub sub入力制限(ByVal NnsTxt As NnsTextBox.NnsTextBox, ByVal intNo As Integer)

        ' A blank box is filled before the cancel test, so no box is left empty even on 中止. The
        ' listed checks get a space and all others get "0". For check 15, for example, a blank
        ' becomes "0", which CInt below can read.
        If Trim(NnsTxt.Text) = "" Then
            Select Case intNo
                Case 3, 4, 5, 7, 8, 9, 10, 11, 25, 27, 31, 32    '20140902 add 25,27,31,32 を追加
                    NnsTxt.Text = " "
                Case Else
                    NnsTxt.Text = "0"
            End Select
        End If


        If mbln中止 = True Then                '中止時引き抜く
            mbln中止 = False
            Exit Sub
        End If
        Select Case intNo
            Case 15, 16, 17, 18, 19, 20                                                       ' Key Schedule No Edit
                ' Values below 32, and exactly 99, pass. 0 also passes, so an empty box that was
                ' filled with "0" is accepted. Text that CInt cannot read, such as a letter,
                ' throws here.
                If CInt(NnsTxt.Text) < 32 Or CInt(NnsTxt.Text) = 99 Then
                    mblnMsgErrFlag = False                                   '2012/04/05
                Else
                    MsgBox(" 入力は 1-31,と　99　です。")
                    mblnMsgErrFlag = True                                    '2012/04/05
                    ' Focus goes back to the box whose Tag equals this check number, and
                    ' NnsExitCheck is cleared on it.
                    cntTextBox(intNo).Focus()
                    cntTextBox(intNo).NnsExitCheck = False
                End If

        End Select

    End Sub

    Private Sub sub入力form(ByVal NnsTxt As NnsTextBox.NnsTextBox, ByVal intNo As Integer)

    End Sub

    Private Sub subFocus実行()
        CntFP.cntsubFP_Focus(F実行)
    End Sub

    Private Sub sub画面項目セット処理()

    End Sub

    Private Sub sub画面初期化()

        '   フリー、新規、変更、削除、999（中止を含む全部不可）にする
        Fkey(F終了) = True
        ' Puts the keys back in the code-entry state: 終了, 中止, フリー, 変更, 削除 and the four output keys
        ' are on. 実行 stays off until a product is loaded.
        Fkey(F中止) = True
        Fkey(Fフリー) = True
        Fkey(F新規) = False
        Fkey(F変更) = True
        Fkey(F削除) = True
        Fkey(F出力) = False

        Fkey(F検索) = False
        Fkey(F実行) = False
        Fkey(F担当) = False
        Fkey(F設定) = False
        Fkey(F郵便) = False
        '---2014/11/13
        Fkey(F印刷) = True
        Fkey(F即印刷) = True
        Fkey(ＦＰＤＦ) = True
        Fkey(ＦＣＳＶ) = True
        '---------

        txtSIIRE.Text = "0"
        ' The code boxes start at "0" and the data boxes at "0" or a zero date, in the same
        ' formats used when a record is loaded.
        txtHINBANN.Text = "0"
        txtCOLORN.Text = "0"
        txtSYOHN.Text = "0"
        '
        txtBumon.Text = "0"
        txtColoNo.Text = "0"
        txtTANABAN.Text = "0"
        txtHKOSU.Text = "0"
        txtHCDATE.Text = "0000/00/00"
        txtBHDATE.Text = "0000/00/00"
        txtTEIKA.Text = "0"
        txtUKIN.Text = "0"
        txtDkin.Text = "0"
        txtSSDATE.Text = "0000/00/00"
        txtESDATE.Text = "0000/00/00"

        '
        txtSYOHN.Enabled = False
        '
        txtBumon.Enabled = False
        ' The data boxes stay locked, and only the supplier, item and color boxes accept input,
        ' until txtCOLORN_Validated loads a product and swaps the enabled sets.
        txtColoNo.Enabled = False
        txtTANABAN.Enabled = False
        txtHKOSU.Enabled = False
        txtHCDATE.Enabled = False
        txtBHDATE.Enabled = False
        txtTEIKA.Enabled = False
        txtUKIN.Enabled = False
        txtDkin.Enabled = False
        txtSSDATE.Enabled = False
        txtESDATE.Enabled = False
        '
        txtSIIRE.Enabled = True
        txtHINBANN.Enabled = True
        txtCOLORN.Enabled = True
        '
        Call subFkey_Function()
        '
        mblnChk_Cancel = False
        ' A configured maintenance mode below 3 overrides the current mode at every reset. With 2,
        ' each reset returns to 変更; with 3 or more, the mode the user last chose is kept.
        If gintIniメンテMode < 3 Then
            mint処理区分 = gintIniメンテMode
            Call sub処理区分画面設定()
        End If
        txtSIIRE.SelectAll()
        txtSIIRE.Focus()
        ' mintSIIRE is put in front of the not-found message in sub実行処理.
        mintSIIRE = 0 '

    End Sub

    Private Sub Frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Holding Shift shows the panel's second page, and releasing it (Frm_KeyUp) returns to
        ' page 1.
        If (e.KeyCode = Keys.ShiftKey) Then
            CntFP.cntsubFP_Disp(2)
        ElseIf (e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24) Then
            ' Keys.F1 is 112, so subtracting 111 gives the key number: F1 gives 1 (終了), F3 gives 3
            ' (中止) and F12 gives 12 (実行).
            CntFP.cntFkey_Down_Chk(e.KeyCode - 111)

        ElseIf ((e.KeyCode = Keys.Home)) Then
            Dim intI As Integer
            ' The active control's Tag picks its item; a control without a Tag reads as item 0.
            intI = CInt(Me.ActiveControl.Tag)
            If mudt項目Data(intI).mintHome > 0 Then
                Call subHome_Key_Down(intI)         '
            End If
            Exit Sub

        ElseIf e.KeyCode = Keys.Up Then
            ' Moving up from txtCD sets mblnChk_Cancel, so a staff check triggered during the move
            ' is skipped.
            If Me.ActiveControl.Name = "txtCD" Then
                mblnChk_Cancel = True
            End If
            ' Up and Down move through the tab order with wrap-around, so Up from the first box
            ' lands on the last one.
            Me.SelectNextControl(Me.ActiveControl, False, True, True, True)
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Down Then
            Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
        ElseIf (e.KeyCode = Keys.PageUp) Then
            ' PageUp goes to txtSIIRE, or to the control after it when txtSIIRE is locked.
            ' PageDown goes to the control before txtSIIRE and wraps to the end of the tab order.
            If txtSIIRE.Enabled = True Then
                txtSIIRE.Focus()
            Else
                Me.SelectNextControl(txtSIIRE, True, True, True, True)
            End If
        ElseIf (e.KeyCode = Keys.PageDown) Then
            Me.SelectNextControl(txtSIIRE, False, True, True, True)
        End If

    End Sub

    Private Sub Frm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp

        If (e.KeyCode = Keys.ShiftKey) Then
            CntFP.cntsubFP_Disp(1)                              '  Ｆキーの再表示ルーチン
        End If

    End Sub


    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        '----------------------------------
        '   終了処理
        '----------------------------------
        If (e = F終了) Then                    '2014.02.05 Modify F10-->F1
            ' Close raises FormClosed, which saves the settings and releases the globals.
            subResetErr()                                  ' エラーフラグ解除ルーチン
            Me.Close()
            '

            'ｶｽﾀﾑﾌｨｰﾙﾄﾞの中止を表示  （3:F3が押された。印刷、検索、マスターを除く範囲）
            '----------------------------------
            '   中止処理
            '----------------------------------
        ElseIf e = F中止 Then
            '入力されたパラメータをクリアする
            mbln中止 = True
            ' mbln中止 was set just above, so the Leave check raised when sub画面初期化 moves focus skips
            ' its range test.
            Call subResetErr()                                  ' エラーフラグ解除ルーチン
            sub画面初期化()

            '-------------------------------------------------------------------------------
            '   フリー処理
            '-------------------------------------------------------------------------------
        ElseIf e = Fフリー Then
            ' The mode keys only change the color and the label. They return before the reset, so
            ' values already entered stay on screen.
            mint処理区分 = フリー
            Call sub処理区分画面設定()
            Exit Sub

            '-------------------------------------------------------------------------------
            '   変更処理
            '-------------------------------------------------------------------------------
        ElseIf e = F変更 Then
            mint処理区分 = 変更
            Call sub処理区分画面設定()
            Exit Sub

            '-------------------------------------------------------------------------------
            '   削除処理
            '-------------------------------------------------------------------------------
        ElseIf e = F削除 Then
            mint処理区分 = 削除
            Call sub処理区分画面設定()
            Exit Sub

            '-------------------------------------------------------------------------------
            '   実行処理
            '-------------------------------------------------------------------------------
        ElseIf e = F実行 Then
            ' Add-2018.09.30 ok
            If NnsTextBox.NnsTextBox.NnsErrValueSh = True Then
                ' 20240412 bug 3-2 印刷設定画面でテキストボックスのエラーした場合にF11を押しても画面遷移しない（マウスで＊ボタン押下する）事象について
                Me.SelectNextControl(Me.ActiveControl, True, True, True, True)
                ' NnsErrValueSh is read from the NnsTextBox type, not from one box. Focus moves on
                ' so that the box in error is left and checked again, and no write runs.
                Exit Sub
            ElseIf mblnMsgErrFlag = True Then                                   '2012/04/05
                Me.SelectNextControl(cntTextBox(mintLastControl), True, True, True, True)
                Exit Sub
            Else
                Call sub実行処理()
            End If

            '----------------------------------
            '   印刷表示（画面）処理
            '----------------------------------
        ElseIf e = F印刷 Then

            ' gintPrintType tells gFrmPrint which output to make: 1 for 表示, 2 for 即印字, 3 for PDF
            ' and 4 for CSV. The dialog is modal, so the panel is redrawn only after it closes.
            gintPrintType = 1                   '帳票出力の方法を設定 

            gFrmPrint.ShowDialog()

            Call CntFP.cntsubFP_Disp(F終了)

            ''----------------------------------
            ''   印刷（即）処理
            ''----------------------------------
            '
        ElseIf e = F即印刷 Then

            gintPrintType = 2                   '帳票出力の方法を設定 

            gFrmPrint.ShowDialog()
            Call CntFP.cntsubFP_Disp(F終了)
            '
            ''----------------------------------
            ''   ＰＤＦ印刷
            ''----------------------------------
        ElseIf e = ＦＰＤＦ Then

            gintPrintType = 3                   '帳票出力の方法を設定

            gFrmPrint.ShowDialog()

            Call CntFP.cntsubFP_Disp(F終了)

            '------------------------------------
            '　CSV 書き込み
            '---------２0240612-----------------
        ElseIf e = ＦＣＳＶ Then

            gintPrintType = 4                   '帳票出力の方法を設定

            gFrmPrint.ShowDialog()

            Call CntFP.cntsubFP_Disp(F終了)
            '---------------------------------------

        End If

        ' The mode keys and an F実行 stopped by an input error return above. Every other key falls
        ' through to sub画面初期化, which puts the screen back to the code-entry state.
        e = 0         'イベントフラグのリセット add 2012.02.22
        '（エラー発生時のEvent_Fkeyの再度発生させない）
        Call sub画面初期化()

    End Sub

    Private Sub subResetErr()
        ' A mintLastControl of 0 counts as no box left yet, and nothing is cleared. Otherwise the
        ' last box's NnsExitCheck and mblnERR_On are cleared.
        If mintLastControl <> 0 Then
            If cntTextBox(mintLastControl).NnsExitCheck = True Then
                cntTextBox(mintLastControl).NnsExitCheck = False
            End If
            If mblnERR_On = True Then
                mblnERR_On = False
            End If
            Exit Sub
        End If
        Exit Sub

    End Sub

    Private Sub sub処理区分画面設定()

        '
        Select Case mint処理区分
            ' Only フリー, 新規, 変更, 削除 and 出力 have a case; 印字 and 設定 leave the color and label as they
            ' were.
            Case フリー
                Me.BackColor = gcolBフリー
                lbl処理区分.ForeColor = gcolFフリー
                lbl処理区分.Text = gstrフリー処理

            Case 新規
                Me.BackColor = gcolB新規
                lbl処理区分.ForeColor = gcolF変更
                lbl処理区分.Text = gstr新規処理

            Case 変更
                Me.BackColor = gcolB変更
                lbl処理区分.ForeColor = gcolF変更
                lbl処理区分.Text = gstr変更処理
            Case 削除
                Me.BackColor = gcolB削除
                lbl処理区分.ForeColor = gcolF削除
                lbl処理区分.Text = gstr削除処理
            Case 出力
                Me.BackColor = gcolB印字
                lbl処理区分.ForeColor = gcolF印字
                lbl処理区分.Text = gstr印字処理

        End Select

        ' Focus goes back to the control recorded by the last Leave, so a mode change does not
        ' move the cursor.
        mconCONTROL.Focus()                     ' 画面遷移制御のフォーカス

    End Sub

    '***********************************************************************************************
    '*  【機能】　Shift+Home/Fn+HomeKey処理
    '*  【引数】　
    '***********************************************************************************************
    Private Sub subHome_Key_Down(ByVal intTag As Integer)
        Dim intKey_Tab As Integer
        '
        intKey_Tab = mudt項目Data(intTag).mintHome
        If intKey_Tab = 8 And gintIni検索 = 1 Then
            Exit Sub
        End If

        With gFrmMs_Get
            ' Both search conditions are cleared first, so settings from the previous lookup do
            ' not carry over.
            .mblnInCond1_Flag = False
            .mstrInCond1_Name = ""
            .mlngInCond1_From = 0
            .mlngInCond1_To = 0
            .mblnInCond2_Flag = False
            .mstrInCond2_Name = ""
            .mlngInCond2_From = 0
            .mlngInCond2_To = 0
            '
            .mintInMaster = intKey_Tab
            .mintInKaisya = gintIni会社
            ' Stays set while the dialog is open, so a staff check started by focus changes in the
            ' meantime is skipped. subTANTO_Get clears it.
            mblnChk_Cancel = True

            ' Master 24 gets one condition ranging from 0 to 9999999. The dialog grows to 500
            ' pixels, or 525 with a second condition, to fit the condition rows.
            If .mintInMaster = 24 Then          ' 郵便番号の場合
                .mblnInCond1_Flag = True
                .mstrInCond1_Name = "郵便番号:"
                .mlngInCond1_From = 0
                .mlngInCond1_To = 9999999
            End If

            If .mblnInCond1_Flag = True Then
                .Height = 500
                If .mblnInCond2_Flag = True Then
                    .Height = 525
                End If
            End If


            '２ 条件ある終期
            gFrmMs_Get.ShowDialog()

            If .mblnOutFlag = True Then
                Select Case .mintInMaster

                    Case 14
                        ' The chosen code goes into header slot 8 and is checked again with
                        ' blnCheck True, so staff who have a password must enter it.
                        Me.CntHP.mcntHP_NAME(8) = Format(.mlngOutCD, "0")
                        mblnChk_Cancel = False
                        Call subTANTO_Get(True)                            '担当者処理_Get
                        Call subFkey_Function()                         '  Ｆキーの再表示ルーチン
                        txtSIIRE.Focus()

                    Case 8                          '仕入先マスタ
                        ' The chosen code goes into txtSIIRE, and focus moves on so that its Leave
                        ' check runs.
                        txtSIIRE.Text = CStr(.mlngOutCD)
                        Me.SelectNextControl(Me.ActiveControl, True, True, True, True)

                    Case 9, 10, 11, 12, 13

                End Select
            Else
                ' When the lookup is closed without a result from item 0, the function keys are
                ' redrawn from Fkey.
                If intTag = 0 Then
                    Call subFkey_Function()                         '  Ｆキーの再表示ルーチン
                End If

            End If
        End With

    End Sub


    '----------------------------------------------------------
    '   担当者処理
    '----------------------------------------------------------
    Private Sub subTANTO_Get(ByVal blnCheck As Boolean)

        ' mblnERR_On starts True and only subTANTO_OK clears it, so every failed path leaves it
        ' set.
        mblnERR_On = True
        ' mblnChk_Cancel True skips the whole check, which happens while a lookup is open. It is
        ' cleared at the end either way.
        If mblnChk_Cancel = False Then
            Dim blnTantoFG As Boolean
            Dim lngTANTO As Long

            lngTANTO = CLng(CntHP.mcntHP_NAME(8))

            ' 2012／１／20　追加
            gobjTanto.mintKAISYA = gintIni会社
            gobjTanto.mlngCD = lngTANTO

            blnTantoFG = gobjTanto.fncTANTO_Check()
            ' パスワード確認終了
            '
            If blnTantoFG = True Then
                If blnCheck = False Then
                    Call subTANTO_OK(lngTANTO)
                Else
                    ' With blnCheck True, staff whose mintPassWord is 0 pass at once; all others
                    ' must type a matching password into gobjPassWord.
                    If gobjTanto.mintPassWord = 0 Then      ' パスワードなしの人はそのまま
                        Call subTANTO_OK(lngTANTO)
                    Else
                        gobjPassWord.ShowDialog()

                        If gobjTanto.mintPassWord = gobjPassWord.mintPassWord Then
                            Call subTANTO_OK(lngTANTO)
                        Else
                            MsgBox("パスワードが違います。担当者入力できません")
                            mblnERR_On = True '20120120  " エラーフラグの内容効きたい）

                            ' On a wrong password or an unknown code, the lookup for item 0 opens.
                            ' If that item's Home number is 14, picking a staff member runs this
                            ' method again, and the cycle repeats until a valid code is chosen or
                            ' the lookup is cancelled.
                            Call subHome_Key_Down(0)                        '0は担当者の頂点項目

                        End If

                    End If

                End If

            Else

                CntHP.mcntHP_NAME(9) = "担当者未登録"
                mblnERR_On = True
                Call subHome_Key_Down(0)                        '0は担当者の頂点項目
            End If
        End If
        '
        CntHP.mcntHP_Disp()

        mblnChk_Cancel = False

    End Sub

    '----------------------------------------------------------
    '   担当者処理
    '----------------------------------------------------------
    Private Sub subTANTO_OK(ByVal lngTANTO As Long)

        ' Stores the code in the header, in the global that is saved at close, and stores the
        ' staff level. Focus then goes to the first usable code box.
        CntHP.mcntHP_NAME(8) = lngTANTO
        ' Progress Auto  Set
        CntHP.mcntHP_NAME(9) = gobjTanto.mstrTANTO_Name
        glngIni担当者 = lngTANTO        ' 追加　2010.05.20
        gintIni担当Level = gobjTanto.mintLevel
        mblnERR_On = False         ' 正常終了時フラグ初期化
        If txtSIIRE.Enabled = True Then
            txtSIIRE.Focus()
        Else
            Me.SelectNextControl(txtSIIRE, True, True, True, True)
        End If

        Call sub画面項目セット処理()


    End Sub

    '****************************************************************************************************
    '   実行Click時処理
    '****************************************************************************************************
    Private Sub sub実行処理()
        Dim strMsg As String
        Dim blnSyohn As Boolean
        Dim blnRtn As Boolean
        Dim wResult As DialogResult

        strMsg = ""

        ' With the execution-check setting on, a Yes/No box asks first. 変更 and 削除 fetch their text
        ' by different message codes, and any other mode shows an empty prompt. No stops before
        ' any database access.
        If gblnIni実行chk = True Then

            If mint処理区分 = 変更 Then
                If (gobjCommDB.FncGET_MSG(F実行, F実行) = True) Then
                    strMsg = gobjCommDB.mstrMsg_1
                End If
            ElseIf mint処理区分 = 削除 Then
                If (gobjCommDB.FncGET_MSG(F担当, F担当) = True) Then
                    strMsg = gobjCommDB.mstrMsg_1
                End If
            End If

            wResult = MessageBox.Show(strMsg, "確認", MessageBoxButtons.YesNo)
            If wResult = DialogResult.No Then                                  ' Ｙｅｓメニューに
                Exit Sub
            End If
        End If
        ' 存在チェック

        With gobjSyohn
            ' Checks that the product built in txtCOLORN_Validated still exists before anything is
            ' written.
            .mintKaisya = gintIni会社
            .mlngCd = glngJAN
            blnSyohn = gobjSyohn.fncSyohn_Check()
        End With

        If blnSyohn = False Then
            If (gobjCommDB.FncGET_MSG(86, 42) = True) Then
                MsgBox(CStr(mintSIIRE) & gobjCommDB.mstrMsg_1 & vbCrLf & vbCrLf & gobjCommDB.mstrMsg_2, MsgBoxStyle.OkOnly, "警告")
            End If
            blnRtn = False
        Else
            ' Only 変更 goes to the update; every other mode takes the delete path.
            If mint処理区分 = 変更 Then
                ' 変更処理()
                blnRtn = Fnc変更処理()
            Else
                ' 削除処理()
                blnRtn = Fnc削除処理()
            End If
        End If

        ' A success message is set only for 変更 and 削除 and shown on the panel, and a failure shows
        ' a message box. The screen is reset in both cases.
        If blnRtn = True Then
            If mint処理区分 = 変更 Then
                CntFP.mcntFPstrMsg = "商品番号 : " & glngJAN & " を変更登録しました。"
            ElseIf mint処理区分 = 削除 Then
                CntFP.mcntFPstrMsg = "商品番号 : " & glngJAN & " を削除しました。"
            End If
            CntFP.cntsubFP_Disp(5)                          '  Ｆキーの再表示ルーチン

        Else
            MsgBox("商品番号 : " & glngJAN & " の登録(削除)に失敗しました。")
        End If


        Call sub画面初期化()

    End Sub

    Private Sub txtCOLORN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCOLORN.LostFocus

    End Sub

    Private Sub txtCOLORN_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCOLORN.Validated

        Dim clngSIIRE As Long
        Dim clngHINBANN As Long
        Dim clngCOLORN As Long
        '
        clngSIIRE = CLng(txtSIIRE.Text)
        ' CLng throws on text that is not numeric. The parts are then placed at fixed decimal
        ' positions: head times 10^10, item times 10^5, color times 1000, plus supplier. Head 45,
        ' item 12345, color 12 and supplier 7 give 451234512007. The parts stay apart only while
        ' the supplier is at most 999, the color at most 99 and the item at most 99999.
        clngHINBANN = CLng(txtHINBANN.Text)
        clngCOLORN = CLng(txtCOLORN.Text)

        '
        glngJAN = 0
        ' 頭の5.６７番目に会社設定 04202

        glngJAN = gintJanHead * 10000000000 + clngHINBANN * 100000 + clngCOLORN * 1000 + clngSIIRE

        '
        With gobjJAN
            ' The combined number goes through fncＪＡＮ_Chk_Add, and its output replaces glngJAN.
            ' That value is the key for every later read and write.
            .mlngInJAN = glngJAN
            .fncＪＡＮ_Chk_Add()
            glngJAN = .mlngOutJAN
            txtSYOHN.Text = Format(glngJAN, "0")
        End With


        With gobjSyohn


            .mintKaisya = gintIni会社
            .mintTenpo = 0
            .mlngCd = glngJAN
            ' fncSyohn_Check_NoDelete decides whether the record is read. If it passes but
            ' fnc商品_get fails, the boxes keep their reset values and stay locked.
            If .fncSyohn_Check_NoDelete() = True Then

                .sub商品_Clear_All()
                .mudtSYOHN(0).mintKAISYA = gintIni会社
                .mudtSYOHN(0).mintTENPO = 0
                .mudtSYOHN(0).mlngCD = glngJAN

                ' On a successful read the values are shown, the code boxes are locked and the
                ' data boxes unlocked, so the key cannot change while a record is on screen.
                ' sub判定_Get then sets the mode and the keys.
                If .fnc商品_get = True Then
                    txtBumon.Text = Format(.mudtSYOHN(0).mintBUMON, "0")
                    txtColoNo.Text = Format(.mudtSYOHN(0).mintCOLONO, "0")
                    txtTANABAN.Text = Format(.mudtSYOHN(0).mintTANABAN, "0")
                    txtHKOSU.Text = Format(.mudtSYOHN(0).mintHKOSU, "#,##0")
                    ' Dates are stored as 8-digit integers and shown through the "0000/00/00"
                    ' mask, so 12345678 displays as "1234/56/78". Fnc変更処理 removes the slashes to
                    ' get the integer back.
                    txtHCDATE.Text = Format(.mudtSYOHN(0).mintHCDATE, "0000/00/00")
                    txtBHDATE.Text = Format(.mudtSYOHN(0).mintBHDATE, "0000/00/00")

                    txtTEIKA.Text = Format(.mudtSYOHN(0).mdecTEIKA, "#,##0")
                    txtUKIN.Text = Format(.mudtSYOHN(0).mdecUKIN, "#,##0")
                    txtDkin.Text = Format(.mudtSYOHN(0).mdecDKIN, "#,##0.00")

                    txtSSDATE.Text = Format(.mudtSYOHN(0).mintSSDATE, "0000/00/00")
                    txtESDATE.Text = Format(.mudtSYOHN(0).mintESDATE, "0000/00/00")
                    '
                    txtSIIRE.Enabled = False
                    txtHINBANN.Enabled = False
                    txtCOLORN.Enabled = False
                    '
                    txtBumon.Enabled = True
                    txtColoNo.Enabled = True
                    txtTANABAN.Enabled = True
                    txtHKOSU.Enabled = True
                    txtHCDATE.Enabled = True
                    txtBHDATE.Enabled = True
                    txtTEIKA.Enabled = True
                    txtUKIN.Enabled = True
                    txtDkin.Enabled = True
                    txtSSDATE.Enabled = True
                    txtESDATE.Enabled = True
                    Call sub判定_Get()
                End If
            Else

                MsgBox("商品はありませんでした。")
                txtSIIRE.Focus()
                txtSIIRE.SelectAll()
            End If

        End With


    End Sub


    Private Sub sub判定_Get()

        ' Only フリー, 変更 and 削除 may work on a loaded record. フリー is switched to 変更, so 実行 updates by
        ' default.
        If mint処理区分 = フリー Or mint処理区分 = 変更 Or mint処理区分 = 削除 Then
            If mint処理区分 = フリー Then
                mint処理区分 = 変更
            End If
            Call sub処理区分画面設定()

            ' While a record is shown, only 中止, 変更, 削除 and 実行 are on. 終了 and the output keys
            ' return with the reset after 実行 or 中止.
            Fkey(F中止) = True
            Fkey(F変更) = True
            Fkey(F削除) = True
            Fkey(F実行) = True

            Fkey(F終了) = False
            Fkey(Fフリー) = False
            Fkey(F新規) = False
            Fkey(F出力) = False
            Fkey(F検索) = False
            Fkey(F担当) = False
            Fkey(F設定) = False
            Fkey(F印刷) = False
            Fkey(F即印刷) = False
            Fkey(ＦＰＤＦ) = False
            Fkey(ＦＣＳＶ) = False
            Call subFkey_Function()

            mblnERR_On = False
            CntFP.mcntFPstrMsg = ""
            CntFP.cntsubFP_Disp(5)

        Else

            ' Any other mode, 新規 or 出力, clears txtSIIRE, and its Leave check then fills it with
            ' "0" or a space.
            MsgBox("すでに仕入先登録済みです。", , "注意")
            mblnERR_On = True
            txtSIIRE.Text = ""
            txtSIIRE.Focus()
            Exit Sub

            '
        End If

        Exit Sub
        '
    End Sub


    Private Function Fnc変更処理() As Boolean

        Dim blnRtn As Boolean
        Dim strSQL As String

        blnRtn = True
        strSQL = ""
        '
        With gobjSyohn
            ' Clears the helper's stored data and errors before the key is set, so only the values
            ' assigned below are sent.
            .sub商品_Clear_All()

            .mudtSYOHN(0).mintKAISYA = gintIni会社
            .mudtSYOHN(0).mintTENPO = 0
            .mudtSYOHN(0).mlngCD = glngJAN

            .mudtSYOHN(0).mintTNMTNO = gintIni端末
            .mudtSYOHN(0).mstrPGMID = gstrPGMID
            'UPDATE用にへんこうすれば大丈夫
            .mbln有効(8) = True

            ' These flags are gobjSyohn's own mbln有効 array, not this form's. The flags set True
            ' choose the fields that go into the update.
            .mbln有効(57) = True
            .mbln有効(23) = True
            .mbln有効(105) = True
            .mbln有効(106) = True
            .mbln有効(107) = True

            .mbln有効(30) = True
            .mbln有効(34) = True
            .mbln有効(36) = True
            .mbln有効(50) = True
            .mbln有効(55) = True
            .mbln有効(56) = True

            ' CInt and CDec read the grouped text back, so "1,234" becomes 1234. Text they cannot
            ' read throws, and nothing is written.
            .mudtSYOHN(0).mintBUMON = CInt(txtBumon.Text)
            .mudtSYOHN(0).mintCOLONO = CInt(txtColoNo.Text)
            .mudtSYOHN(0).mintTANABAN = CInt(txtTANABAN.Text)
            .mudtSYOHN(0).mintHKOSU = CInt(txtHKOSU.Text)
            .mudtSYOHN(0).mintHCDATE = CInt(Replace(txtHCDATE.Text, "/", ""))
            .mudtSYOHN(0).mintBHDATE = CInt(Replace(txtBHDATE.Text, "/", ""))
            .mudtSYOHN(0).mdecTEIKA = CDec(txtTEIKA.Text)
            .mudtSYOHN(0).mdecUKIN = CDec(txtUKIN.Text)
            .mudtSYOHN(0).mdecDKIN = CDec(txtDkin.Text)
            .mudtSYOHN(0).mintSSDATE = CInt(Replace(txtSSDATE.Text, "/", ""))
            .mudtSYOHN(0).mintESDATE = CInt(Replace(txtESDATE.Text, "/", ""))

            ' The helper builds the SQL text into strSQL, which is then run inside a transaction
            ' begun on the shared connection. Commit runs only when the write reports success.
            .subSYOHN_UpDate_SQL(strSQL)
            ' 更新

            .mtrnOracle = mcnnMate.BeginTransaction()

            blnRtn = .FncSQL_write_Exec_No(strSQL)
            If blnRtn = True Then
                .mtrnOracle.Commit()
            End If

        End With

        Return blnRtn

    End Function

    Private Function Fnc削除処理() As Boolean

        Dim blnRtn As Boolean
        Dim strSQL As String

        strSQL = ""
        blnRtn = True
        '
        With gobjSyohn
            .sub商品_Clear_All()                            'MCLSSYOHNのすべて情報を消去　項目、エラー

            ' Unlike the update, the key is set on mintKaisya, mintTenpo and mlngCd rather than in
            ' mudtSYOHN(0). The terminal and program id still go into mudtSYOHN(0).
            .mintKaisya = gintIni会社
            .mintTenpo = 0
            .mlngCd = glngJAN
            'mudtSYOHN（0),mintTNMTNOへの代入　２０１０．０９．２７
            .mudtSYOHN(0).mintTNMTNO = gintIni端末
            .mudtSYOHN(0).mstrPGMID = gstrPGMID

            .Sub商品_削除_UpDate(strSQL)

            '   更新

            .mtrnOracle = mcnnMate.BeginTransaction()

            blnRtn = .FncSQL_write_Exec_No(strSQL)

            If blnRtn = True Then
                .mtrnOracle.Commit()

            End If

        End With
        Return blnRtn

    End Function

    Private Sub subTextBox_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Selecting everything on click makes the next keystroke replace the whole value.
        CType(sender, TextBox).SelectAll()
    End Sub

End Class
