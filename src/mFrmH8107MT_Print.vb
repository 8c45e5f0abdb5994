' Shows a product-listing output screen: the user enters supplier, item-number and department
' ranges, and F12 runs one query into the shared table gdtbPrint. The print type already held in
' gintPrintType decides what happens next: show the report form, print at once, save a PDF and
' then show the report, or write a CSV. The CSV and PDF paths hand the file-name dialog and file
' writing to gobjCommDB through its mstrCSV_Write_* properties. They report status messages
' through the function panel CntFP. gHeaderTitle, set when the form is shown, is reused to build
' the default output file names.
Imports Oracle.DataAccess.Client
Public Class mFrmH8107MT_Print
    '***********************************************************************************************
    '   クラス名    :   mFrmH8107MT_Print
    '   概      要   :   商品ﾌﾟﾘﾝﾄ画面
    '***********************************************************************************************
    'DB用
    Public mcnnMate As New OracleConnection
    Public mtrnOracle As OracleTransaction
    Public mcmdMate As New OracleCommand
    Public mdrdMate As OracleDataReader

    '************************************************************************************************
    '   機能        :   FrmH8107MT_Print_Shown
    '   
    '   返り値      :   なし
    '   機能説明    :   画面表示時の処理
    '   備考        :   
    '************************************************************************************************
    Private Sub FrmH8107MT_Print_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Both panels are initialised before their arrays are filled, so the values set below are
        ' the ones shown.
        Call CntHP.mcntHP_Init()
        Call CntFP.mcntFP_Init()
        '---＜ヘッドパネル＞----------------------------------------
        With CntHP
            ' A gintPrintType outside 1 to 4 leaves title slot 0 as the initialiser left it.
            Select Case gintPrintType
                Case 1
                    .mcntHP_NAME(0) = "商品ﾌﾟﾘﾝﾄ(表示)"
                Case 2
                    .mcntHP_NAME(0) = "商品ﾌﾟﾘﾝﾄ(即印刷)"
                Case 3
                    .mcntHP_NAME(0) = "商品ﾌﾟﾘﾝﾄ(ＰＤＦ)"
                Case 4
                    .mcntHP_NAME(0) = "商品ﾌﾟﾘﾝﾄ(ＣＳＶ)"
            End Select
            .mcntHP_NAME(1) = gstrName
            .mcntHP_NAME(2) = gstrVER
            Call .mcntHP_Disp()
            ' The displayed title is kept globally because the CSV and PDF routines strip its
            ' spaces and build file and dialog names from it.
            gHeaderTitle = .mcntHP_NAME(0)
        End With
        '---＜ファンクションパネル＞------------------------------------------
        With CntFP
            ' Only F1 (close) and F12 (run) get labels and colours; the true flags mark which keys
            ' the panel will react to.
            .mcntFPintF_FUNC(0) = True
            .mcntFPintF_FUNC(1) = True

            .mcntFPstrL_NAME(1) = "F1"
            .mcntFPstrB_NAME(1) = "戻る"
            .mcntFPcolBColor(1) = Color.LightCoral
            .mcntFPcolFColor(1) = Color.Black

            .mcntFPintF_FUNC(12) = True

            .mcntFPstrL_NAME(12) = "F12"
            .mcntFPstrB_NAME(12) = "実行"
            .mcntFPcolBColor(12) = Color.WhiteSmoke
            .mcntFPcolFColor(12) = Color.DarkGreen

        End With
        CntFP.cntsubFP_Disp(1)
        '------------------------------------------------------------------
        txtSiireS.Text = 0
        txtSiireE.Text = 999
        txtHinbannS.Text = 0
        txtHinbannE.Text = 99999
        txtBumonS.Text = 0
        txtBumonE.Text = 9999

        txtSiireS.Focus()
        txtSiireS.SelectAll()
    End Sub
#Region " キーダウンイベント "
    Private Sub Frm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode >= Keys.F1 And e.KeyCode <= Keys.F24 Then
            ' Keys.F1 is 112, so subtracting 111 turns F1..F24 into 1..24; for example F12 (123)
            ' becomes 12, matching the Case values in CntFP_cntFkey_Down.
            Call CntFP.cntFkey_Down_Chk(e.KeyCode - 111)
        End If
    End Sub
#End Region
#Region " ファンクションキーイベント "
    Private Sub CntFP_cntFkey_Down(ByVal e As Integer) Handles CntFP.cntFkey_Down
        Dim frmRptPrint As New mFrmRptPrint
        Dim intRtn As Integer
        Select Case e
            Case 1 '終了
                Me.Close()
            Case 12 '実行
                ' Every branch first refills gdtbPrint; a failed or empty query leaves it with no
                ' rows, so no report, PDF or CSV is produced.
                Select Case gintPrintType
                    Case 1 ' プリンター設定1  対話形式
                        Call SubPrint_Data_Get_Main()
                        If gdtbPrint.Rows.Count > 0 Then
                            ' The interactive type is set again just before the report form opens,
                            ' so the form sees type 1.
                            gintPrintType = 1 ' プリンター設定1 画面有り
                            frmRptPrint.ShowDialog()
                            frmRptPrint.Dispose()
                            frmRptPrint = Nothing
                        End If
                    Case 2 ' プリンター設定 2 即印刷
                        Call SubPrint_Data_Get_Main()
                        If gdtbPrint.Rows.Count > 0 Then
                            frmRptPrint.ShowDialog()
                            frmRptPrint.Dispose()
                            frmRptPrint = Nothing
                        End If
                    Case 3 ' PDF作成
                        Call SubPrint_Data_Get_Main()
                        If gdtbPrint.Rows.Count > 0 Then
                            With gobjCommDB
                                If .FncGET_MSG(28, 28) = True Then
                                    CntFP.mcntFPstrMsg = .mstrMsg_1
                                End If
                            End With
                            CntFP.cntsubFP_Disp(5)
                            ' The PDF routine only collects the target file through the shared
                            ' save dialog; the report form is opened only when that returns status
                            ' 0, which the caller treats as a successful file choice.
                            intRtn = subPDFFile_Out()
                            If intRtn = 0 Then  'pdf正常にファイル作成
                                frmRptPrint.ShowDialog()
                                frmRptPrint.Dispose()
                                frmRptPrint = Nothing
                            End If
                        Else
                            With gobjCommDB
                                ' With no data the panel message is cleared, so an old message is
                                ' not left showing.
                                CntFP.mcntFPstrMsg = ""
                            End With
                            CntFP.cntsubFP_Disp(5)
                        End If

                    Case 4 'ＣＳＶ書出し
                        Call SubPrint_Data_Get_Main()
                        If gdtbPrint.Rows.Count > 0 Then
                            Call subＣＳＶ書出処理()
                        End If
                        CntFP.cntsubFP_Disp(1)
                End Select
                ' The screen closes after any F12 run, whether or not output was produced.
                Me.Close()
        End Select
        e = 0
    End Sub
#End Region
#Region "   SQLデータ取得（読込み用）DataTable例外  "
    ''' <summary>
    ''' Runs a SELECT and replaces the contents of dtbTable with the result; on any exception it
    ''' logs the SQL under the program ID and returns False. The reader is closed after both success
    ''' and failure.
    ''' </summary>
    Private Function FncSQL_Read_Exec(ByVal strSQL As String, _
                                  ByRef dtbTable As DataTable) As Boolean

        FncSQL_Read_Exec = True

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            mdrdMate = mcmdMate.ExecuteReader
            dtbTable.Clear()
            ' OverwriteChanges makes loaded rows replace matching existing rows instead of being
            ' merged as pending edits.
            dtbTable.Load(mdrdMate, LoadOption.OverwriteChanges)
            FncSQL_Read_Exec = True

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
            FncSQL_Read_Exec = False
        End Try
        If mdrdMate IsNot Nothing Then mdrdMate.Close()
    End Function
#End Region
#Region "   SQLデータ更新  "
    ''' <summary>
    ''' Runs a non-query inside mtrnOracle and returns the affected row count, or -1 after logging
    ''' the SQL when execution throws, so callers can tell zero rows from failure.
    ''' </summary>
    Private Function FncSQL_write_Exec(ByVal strSQL As String) As Integer

        FncSQL_write_Exec = 0
        Try
            With mcmdMate
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            mcmdMate.Transaction = mtrnOracle
            FncSQL_write_Exec = mcmdMate.ExecuteNonQuery

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)

            Return -1

        End Try
    End Function
#End Region

#Region "   SQLデータ取得（読込み用）DataTable例外  "
    ''' <summary>
    ''' Behaves the same as FncSQL_Read_Exec; this is the variant SubPrint_Data_Get_Main uses to
    ''' fill gdtbPrint.
    ''' </summary>
    Private Function FncSQL_Read_Exec_Table(ByVal strSQL As String, _
                                  ByRef dtbTable As DataTable) As Boolean

        FncSQL_Read_Exec_Table = True

        Try
            With mcmdMate
                .CommandText = strSQL
                .Connection = mcnnMate
            End With
            mdrdMate = mcmdMate.ExecuteReader
            dtbTable.Clear()
            dtbTable.Load(mdrdMate, LoadOption.OverwriteChanges)
            FncSQL_Read_Exec_Table = True

        Catch ex As Exception
            gobjCommDB.psbログ出力ERR(gstrPGMID, strSQL, Nothing)
            FncSQL_Read_Exec_Table = False
        End Try
        If mdrdMate IsNot Nothing Then mdrdMate.Close()
    End Function
#End Region

    ''' <summary>
    ''' Builds and runs the product query from the six range boxes and leaves the result in
    ''' gdtbPrint, which every output path reads afterwards.
    ''' </summary>
    Private Sub SubPrint_Data_Get_Main()
        Dim strSQL As String = ""

        Dim iSiireS As Integer
        Dim iSiireE As Integer
        Dim iHinbannS As Integer
        Dim iHinbannE As Integer
        Dim iBumonS As Integer
        Dim iBumonE As Integer


        ' Val reads only the leading number and gives 0 for empty or non-numeric text, so "12a"
        ' becomes 12 and "" becomes 0. Only numbers therefore reach the concatenated SQL.
        iSiireS = CInt(Val(txtSiireS.Text))
        iSiireE = CInt(Val(txtSiireE.Text))
        iHinbannS = CInt(Val(txtHinbannS.Text))
        iHinbannE = CInt(Val(txtHinbannE.Text))
        iBumonS = CInt(Val(txtBumonS.Text))
        iBumonE = CInt(Val(txtBumonE.Text))

        ' Clearing first means that a query that fails before loading leaves no rows from an
        ' earlier run for the caller to print.
        gdtbPrint.Clear()

        strSQL = ""
        strSQL = strSQL & " SELECT "
        ' NVL turns NULL columns into 0, so the CInt, CLng and CDec conversions in
        ' fncCSV_Write_Item never meet DBNull.
        strSQL = strSQL & "   NVL(SIIRE     , 0 ) AS SIIRE "
        strSQL = strSQL & "  ,NVL(HINBAN_N  , 0 ) AS HINBANN "
        strSQL = strSQL & "  ,NVL(COLOR_N   , 0 ) AS COLORN "
        strSQL = strSQL & "  ,NVL(CD        , 0 ) AS JAN "
        strSQL = strSQL & "  ,NVL(BUMON     , 0 ) AS BUMON "
        strSQL = strSQL & "  ,NVL(COLONO    , 0 ) AS COLONO "
        strSQL = strSQL & "  ,NVL(TANABAN   , 0 ) AS TANABAN "
        strSQL = strSQL & "  ,NVL(HKOSU     , 0 ) AS HKOSU "
        strSQL = strSQL & "  ,NVL(HCDATE    , 0 ) AS HCDATE "
        strSQL = strSQL & "  ,NVL(BHDATE    , 0 ) AS BHDATE "
        strSQL = strSQL & "  ,NVL(TEIKA     , 0 ) AS TEIKA "
        strSQL = strSQL & "  ,NVL(UKIN      , 0 ) AS UKIN "
        strSQL = strSQL & "  ,NVL(DKIN      , 0 ) AS DKIN "
        strSQL = strSQL & "  ,NVL(SSDATE    , 0 ) AS SSDATE "
        strSQL = strSQL & "  ,NVL(ESDATE    , 0 ) AS ESDATE "
        strSQL = strSQL & " FROM SYOHN "
        strSQL = strSQL & " WHERE KAISYA = " & gintIni会社
        strSQL = strSQL & " AND TENPO    = 0 "
        strSQL = strSQL & " AND DELDATE  = 0 "
        ' BETWEEN includes both ends; a start greater than its end selects nothing and leads to
        ' the no-data message.
        strSQL = strSQL & " AND SIIRE BETWEEN " & iSiireS & " AND " & iSiireE
        strSQL = strSQL & " AND HINBAN_N  BETWEEN " & iHinbannS & " AND " & iHinbannE
        strSQL = strSQL & " AND BUMON BETWEEN " & iBumonS & " AND " & iBumonE
        ' Rows come back grouped by supplier, then item number, then colour, and the CSV is
        ' written in this order.
        strSQL = strSQL & " ORDER BY SIIRE , HINBAN_N , COLOR_N "

        'ＳＱＬ実行して読込む
        If FncSQL_Read_Exec_Table(strSQL, gdtbPrint) = True Then
            ' The message appears only when the query succeeded with zero rows; a failed query is
            ' logged by the helper instead.
            If gdtbPrint.Rows.Count = 0 Then
                MsgBox("プリント対象データーはありませんでした。")
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks for a CSV destination through gobjCommDB, then writes the title line, the
    ''' column-heading line and one line per row of gdtbPrint. Each outcome is reported in the
    ''' function panel.
    ''' </summary>
    Private Sub subＣＳＶ書出処理()
        Dim strCSVFileName As String
        Dim intRtn As Integer

        'ＣＳＶ書出し
        With gobjCommDB

            If .FncGET_MSG(26, 26) = True Then
                CntFP.mcntFPstrMsg = .mstrMsg_1
            End If

        End With
        CntFP.cntsubFP_Disp(5)
        'ＣＳＶ書込み
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＣＳＶ書出し"
        ' With the flag set to 1 the dialog opens in the folder of the previous successful export,
        ' which is saved further down.
        If gintIniCSV_WRITE_Last = 1 Then
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATHLast
        Else
            gobjCommDB.mstrCSV_Write_Path = gstrIniCSV_WRITE_PATH
        End If

        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".csv"
        gobjCommDB.mstrCSV_Write_Filter = "CSVファイル(*.csv)|*.CSV"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".CSV"
        Call gobjCommDB.pfcCSV_Write_Main()
        strCSVFileName = gobjCommDB.mstrCSV_Write_File_Name
        ' Status 0 leads to writing. Statuses 1 and 2 and any other value each show a different
        ' panel message, and no file content is written for them.
        intRtn = gobjCommDB.mintCSV_Write_Status
        If intRtn = 0 Then
            If fncCSV_Write_Head() = True Then
                If fncCSV_Write_Item() = True Then
                    With gobjCommDB
                        If .FncGET_MSG(27, 27) = True Then
                            CntFP.mcntFPstrMsg = .mstrMsg_1
                        End If
                    End With
                    CntFP.cntsubFP_Disp(5)
                    ' The folder is remembered only after the heading and every data line were
                    ' written without error.
                    gstrIniCSV_WRITE_PATHLast = gobjCommDB.mstrCSV_Write_Path
                End If
            End If
        ElseIf intRtn = 1 Then
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        ElseIf intRtn = 2 Then
            With gobjCommDB
                If .FncGET_MSG(23, 23) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        End If
    End Sub
    ''' <summary>
    ''' Writes the first CSV line, the space-stripped title with the program ID in brackets, and
    ''' then calls fncCSV_Write_Title; it returns False when either write fails.
    ''' </summary>
    Private Function fncCSV_Write_Head() As Boolean
        Dim strTemp As String

        strTemp = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "(" & gstrPGMID & ")" & vbCrLf
        ' The header call passes False where the title and data calls pass True.
        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, False, strTemp) = True Then    'csvヘッダー書き込み
            If fncCSV_Write_Title() = True Then
                fncCSV_Write_Head = True
            Else
                Return False
            End If
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Head = False
        End If
    End Function
    ''' <summary>
    ''' Builds the column-heading line; its 15 labels follow the order of the SELECT list, and each
    ''' ends with a comma, just as each data field does.
    ''' </summary>
    Private Function fncCSV_Write_Title() As Boolean
        Dim strTemp As String
        'CSVタイトル作成
        strTemp = ""
        strTemp = strTemp & "仕入先,"
        strTemp = strTemp & "品番,"
        strTemp = strTemp & "色番,"
        strTemp = strTemp & "商品コード,"
        strTemp = strTemp & "部門,"
        strTemp = strTemp & "カラー,"
        strTemp = strTemp & "棚番号,"
        strTemp = strTemp & "発注数量,"
        strTemp = strTemp & "発注日,"
        strTemp = strTemp & "最新売変日,"
        strTemp = strTemp & "標準売価,"
        strTemp = strTemp & "特売売価,"
        strTemp = strTemp & "標準原価,"
        strTemp = strTemp & "当初仕入日,"
        strTemp = strTemp & "最新仕入日,"

        If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strTemp) = True Then   'csvタイトル書き込み
            fncCSV_Write_Title = True
        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    MsgBox(.mstrMsg_1)
                End If
            End With
            fncCSV_Write_Title = False
        End If
    End Function
    ''' <summary>
    ''' Turns each row of gdtbPrint into one comma-terminated line in SELECT column order and writes
    ''' it, moving the panel progress bar as it goes. It stops at the first failed write and returns
    ''' False; lines already written stay in the file.
    ''' </summary>
    Private Function fncCSV_Write_Item() As Boolean
        Dim inum As Integer
        Dim irec As Integer = 0
        Dim strTemp As String
        Dim InRowRecord As DataRow

        inum = gdtbPrint.Columns.Count
        irec = 0
        With CntFP
            ' Slot 0 holds the total and slot 1 the count so far; for 250 rows the bar goes from
            ' 1/250 to 250/250.
            .mcntFPintPbar(0) = gdtbPrint.Rows.Count
            .mcntFPintPbar(1) = irec
        End With
        ' The result is True before the loop, so an empty table reports success without writing
        ' any lines.
        fncCSV_Write_Item = True
        For irec = 0 To gdtbPrint.Rows.Count - 1
            InRowRecord = gdtbPrint.Rows(irec)
            CntFP.mcntFPintPbar(1) = irec + 1    'プログレスバーに処理件数セット
            CntFP.cntsubFP_Disp(6)       '//プログレスバー表示
            strTemp = ""
            strTemp = strTemp & Format(CInt(InRowRecord.Item("SIIRE")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("HINBANN")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("COLORN")), "0") & ","
            ' The product code is read as Long because codes longer than ten digits go past the
            ' Integer limit of 2,147,483,647; CInt would throw on them.
            strTemp = strTemp & Format(CLng(InRowRecord.Item("JAN")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("BUMON")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("COLONO")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("TANABAN")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("HKOSU")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("HCDATE")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("BHDATE")), "0") & ","
            ' TEIKA and UKIN are written as whole numbers and DKIN with two decimals; for example
            ' 1234.56 becomes "1235" and 12.5 becomes "12.50".
            strTemp = strTemp & Format(CDec(InRowRecord.Item("TEIKA")), "0") & ","
            strTemp = strTemp & Format(CDec(InRowRecord.Item("UKIN")), "0") & ","
            strTemp = strTemp & Format(CDec(InRowRecord.Item("DKIN")), "0.00") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("SSDATE")), "0") & ","
            strTemp = strTemp & Format(CInt(InRowRecord.Item("ESDATE")), "0") & ","

            If gobjCommDB.pfcCSV_Write_Item(gstrPGMID, True, strTemp) = True Then
                fncCSV_Write_Item = True
            Else
                With gobjCommDB
                    If .FncGET_MSG(20, 20) = True Then
                        MsgBox(.mstrMsg_1)
                    End If
                End With
                fncCSV_Write_Item = False
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Reuses gobjCommDB's CSV save dialog with a PDF filter, default name and the configured PDF
    ''' folder, so the user picks the target file. It shows a panel message for the result and
    ''' returns the dialog status, where 0 lets the caller go on to the report.
    ''' </summary>
    Private Function subPDFFile_Out() As Integer
        Dim strPDFFileName As String
        Dim intRtn As Integer
        gobjCommDB.mstrCSV_Write_Title = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "ＰＤＦ書出し"
        gobjCommDB.mstrCSV_Write_Path = gstrIniPDF_PATH

        gobjCommDB.mstrCSV_Write_Name = Replace(Replace(gHeaderTitle, "　", ""), " ", "") & "_" & gstrPGMID & ".PDF"
        gobjCommDB.mstrCSV_Write_Filter = "PDFファイル(*.pdf)|*.PDF"
        gobjCommDB.mstrCSV_Write_Filter_Chk = ".PDF"
        Call gobjCommDB.pfcCSV_Write_Main()

        strPDFFileName = gobjCommDB.mstrCSV_Write_File_Name
        intRtn = gobjCommDB.mintCSV_Write_Status
        If intRtn = 0 Then
            With gobjCommDB
                If .FncGET_MSG(29, 29) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)
        ElseIf intRtn = 1 Then
            With gobjCommDB
                If .FncGET_MSG(21, 21) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        ElseIf intRtn = 2 Then
            With gobjCommDB
                If .FncGET_MSG(22, 22) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        Else
            With gobjCommDB
                If .FncGET_MSG(20, 20) = True Then
                    CntFP.mcntFPstrMsg = .mstrMsg_1
                End If
            End With
            CntFP.cntsubFP_Disp(5)

        End If
        Return intRtn
    End Function
End Class
