''' <summary>
''' Program-wide values: the settings read at start, the shared objects, colours and mode labels.
''' </summary>
Public Module modH8107MT

    ''' <summary>
    ''' Used in the report title and as the starting value of gstrName.
    ''' </summary>
    Public Const gstrPGMID As String = "H8107MT"
    Public gstrName As String = gstrPGMID
    Public gstrVER As String
    Public gstrAPL_PATH As String
    Public gHeaderTitle As String

    '--- 共通オブジェクト
    Public gobjCommDB As New clsCommDB.mclsCommDB
    Public gobjTenpo As New clsTENPO.mclsTENPO
    Public gobjTanto As New clsTANTO.mclsTANTO
    Public gobjSyohn As New clsSYOHN.mclsSYOHN
    Public gobjSName As New clsSNAME.mclsSNAME
    Public gobjJAN As New clsJAN.mclsJAN
    Public gFrmMs_Get As New mFrmMs_Get
    ''' <summary>
    ''' Held as a single form that is shown again and again, which is why the dialog clears itself
    ''' on each showing.
    ''' </summary>
    Public gobjPassWord As New mFrmPassWord
    ''' <summary>
    ''' The print screen; PrintTests read its function panel's first label as the status message.
    ''' </summary>
    Public gFrmPrint As New mFrmH8107MT_Print

    '--- 帳票
    Public gintPrintType As Integer                 '1:表示 2:即印字 3:PDF 4:CSV
    ''' <summary>
    ''' The rows mFrmRptPrint draws. Its columns must carry the names listed in that form's
    ''' mstrColumn.
    ''' </summary>
    Public gdtbPrint As New DataTable

    '--- 初期設定
    Public gintIni会社 As Integer
    Public gintIni店舗 As Integer
    Public gstrIni名称 As String
    Public gintIni端末 As Integer
    Public gstrIni端末名称 As String
    Public glngIni担当者 As Long
    Public gintInt複数起動 As Integer
    Public gstrIniオラクル As String
    Public gstrIniCSV_READ_PATH As String
    Public gstrIniCSV_READ_PATHLast As String
    Public gintIniCSV_READ_Last As Integer
    Public gstrIniCSV_WRITE_PATH As String
    Public gstrIniCSV_WRITE_PATHLast As String
    Public gintIniCSV_WRITE_Last As Integer
    Public gstrIniEXCEL_PATH As String
    Public gstrIniPDF_PATH As String
    Public gstrIniLOG_PATH As String
    Public gstrIniLOG As String
    Public gintIni端末Level As Integer
    Public gintIni担当Level As Integer
    Public gintIniメンテMode As Integer
    Public gblnIni実行chk As Boolean
    Public gintIniSuperPassWord As Integer
    Public gintIniPrintNo As Integer
    Public gintIni検索 As Integer

    Public gintSTART_Date As Integer
    Public gintSTART_Time As Integer
    Public gintJanHead As Integer
    Public glngJAN As Long

    '--- 処理区分の表示
    Public gstrフリー処理 As String = "フリー"
    ''' <summary>
    ''' The main screen's lbl処理区分 shows these texts; the tests read "フリー", "新規"… "削除" there.
    ''' </summary>
    Public gstr新規処理 As String = "新規"
    Public gstr変更処理 As String = "変更"
    Public gstr削除処理 As String = "削除"
    Public gstr印字処理 As String = "出力"

    ''' <summary>
    ''' Each mode has a gcolB…/gcolF… pair. In 変更 mode the main form's BackColor equals gcolB変更, as
    ''' MainScreenTests checks.
    ''' </summary>
    Public gcolBフリー As Color = Color.LightGray
    Public gcolFフリー As Color = Color.Black
    Public gcolB新規 As Color = Color.LightBlue
    Public gcolF新規 As Color = Color.Blue
    Public gcolB変更 As Color = Color.LightGreen
    Public gcolF変更 As Color = Color.DarkGreen
    Public gcolB削除 As Color = Color.LightPink
    Public gcolF削除 As Color = Color.Red
    Public gcolB印字 As Color = Color.LightYellow
    Public gcolF印字 As Color = Color.Brown
    Public gcolB表示 As Color = Color.LightCyan
    Public gcolF表示 As Color = Color.DarkBlue
    Public gcolB即印字 As Color = Color.Khaki
    Public gcolF即印字 As Color = Color.Black
    Public gcolBＰＤＦ As Color = Color.Plum
    Public gcolFＰＤＦ As Color = Color.Black
    Public gcolBＣＳＶ As Color = Color.PaleGreen
    Public gcolFＣＳＶ As Color = Color.Black

End Module
