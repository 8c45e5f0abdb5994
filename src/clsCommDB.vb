Imports System.IO
Imports System.Xml.Serialization
Imports Oracle.DataAccess.Client

Namespace clsCommDB

    ''' <summary>
    ''' The settings file INI\初期設定.xml. XmlSerializer maps the public fields by name.
    ''' </summary>
    Public Class XmlIniData
        ''' <summary>
        ''' XmlSerializer reads and writes each field as an element of the same name. An element
        ''' missing from the file leaves its field Nothing.
        ''' </summary>
        Public Xml会社 As String
        Public Xml店舗 As String
        Public Xml名称 As String
        Public Xml端末 As String
        Public Xml端末名称 As String
        Public Xml担当者 As String
        Public Xml複数起動 As String
        ''' <summary>
        ''' pfcDBOpen uses this as the connection string.
        ''' </summary>
        Public Xmlオラクル As String
        Public XmlCSV_READ_PATH As String
        Public XmlCSV_READ_PATHLast As String
        Public XmlCSV_READ_Last As String
        Public XmlCSV_WRITE_PATH As String
        Public XmlCSV_WRITE_PATHLast As String
        Public XmlCSV_WRITE_Last As String
        Public XmlEXCEL_PATH As String
        Public XmlPDF_PATH As String
        ''' <summary>
        ''' This is the folder for error logs. When it is empty, psbログ出力ERR writes to mstrPATH
        ''' instead.
        ''' </summary>
        Public XmlLOG_PATH As String
        Public XmlLOG As String
        Public Xml端末Level As String
        Public Xml担当Level As String
        Public XmlメンテMode As String
        Public Xml実行チェック As String
        Public XmlSuperPassWord As String
        Public XmlPrintNo As String
        Public Xml検索 As String
    End Class

    ''' <summary>
    ''' Shared services: settings, the database connection, system date, messages, log and
    ''' the file choice for CSV and PDF output.
    ''' </summary>
    Public Class mclsCommDB

        ''' <summary>
        ''' The path is appended to mstrPATH, so with mstrPATH "C:\App" the settings file is
        ''' "C:\App\INI\初期設定.xml".
        ''' </summary>
        Public Const mstrIni_File As String = "\INI\初期設定.xml"
        ''' <summary>
        ''' This is the base folder. It must be set before pfc共通開始(Nothing), before psb共通終了, and
        ''' before any log that falls back to it.
        ''' </summary>
        Public mstrPATH As String
        ''' <summary>
        ''' pfc共通開始 replaces this whole instance. Until then every field is Nothing.
        ''' </summary>
        Public Xml初期設定 As New XmlIniData
        ''' <summary>
        ''' This one connection serves every query in this class. It must be opened by pfcDBOpen
        ''' before any of them runs.
        ''' </summary>
        Public mcnnMate As New OracleConnection

        ''' <summary>
        ''' The database date is held as YYYYMMDD, e.g. 20240105. The time is held as HHMMSS, so
        ''' 09:30:15 becomes 93015 and the leading zero is lost.
        ''' </summary>
        Public mintSYSDATE As Integer
        Public mintSYSDATE_Time As Integer
        Public mstrMsg_1 As String
        Public mstrMsg_2 As String

        ''' <summary>
        ''' These fields are inputs to pfcCSV_Write_Main. Filter_Chk is the ending the chosen name
        ''' must have, compared without case.
        ''' </summary>
        Public mstrCSV_Write_Title As String
        Public mstrCSV_Write_Path As String
        Public mstrCSV_Write_Name As String
        Public mstrCSV_Write_Filter As String
        Public mstrCSV_Write_Filter_Chk As String
        ''' <summary>
        ''' These two are the outputs of pfcCSV_Write_Main. pfcCSV_Write_Item writes to the chosen
        ''' file name.
        ''' </summary>
        Public mstrCSV_Write_File_Name As String
        Public mintCSV_Write_Status As Integer

        Private ReadOnly mSerializer As New XmlSerializer(GetType(XmlIniData))
        Private ReadOnly Shift_JIS As System.Text.Encoding = System.Text.Encoding.GetEncoding("Shift_JIS")

        ''' <summary>Reads the settings file; strFile names another one.</summary>
        Public Function pfc共通開始(ByVal strFile As String) As Boolean
            Try
                ' Passing Nothing selects the default file under mstrPATH.
                If strFile Is Nothing Then strFile = mstrPATH & mstrIni_File
                Using sr As New StreamReader(strFile)
                    ' The settings are assigned only after a whole read succeeds. A missing file
                    ' or bad XML returns False and keeps the previous settings.
                    Xml初期設定 = CType(mSerializer.Deserialize(sr), XmlIniData)
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>Writes the settings back.</summary>
        Public Sub psb共通終了()
            ' This replaces the file and has no Try, so a write failure reaches the caller.
            Using sw As New StreamWriter(mstrPATH & mstrIni_File)
                mSerializer.Serialize(sw, Xml初期設定)
            End Using
        End Sub

        Public Function pfcDBOpen() As Boolean
            Try
                ' pfc共通開始 must run first, or the connection string is Nothing.
                mcnnMate.ConnectionString = Xml初期設定.Xmlオラクル
                mcnnMate.Open()
                Return True
            Catch ex As Exception
                psbログ出力ERR(gstrPGMID, "OPEN", ex)
                Return False
            End Try
        End Function

        Public Sub pfcGetSysdate()
            ' The date comes from the database server, not the PC clock. The connection must
            ' already be open, and errors are not caught here.
            Dim cmd As New OracleCommand("SELECT TO_CHAR(SYSDATE,'YYYYMMDD'), TO_CHAR(SYSDATE,'HH24MISS') FROM DUAL", mcnnMate)
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                rdr.Read()
                ' The text "20240105" converts to 20240105, and "093015" converts to 93015.
                mintSYSDATE = CInt(rdr.GetValue(0))
                mintSYSDATE_Time = CInt(rdr.GetValue(1))
            End Using
        End Sub

        ''' <summary>Reads message (main, sub) into mstrMsg_1 and mstrMsg_2; True when found.</summary>
        Public Function FncGET_MSG(ByVal intMain As Integer, ByVal intSub As Integer) As Boolean
            ' ODP.NET binds parameters by position by default, so they are added in the order
            ' their placeholders appear.
            Dim cmd As New OracleCommand("SELECT MSG1, MSG2 FROM MSG WHERE MAIN = :MAIN AND SUB = :SUB", mcnnMate)
            cmd.Parameters.Add(New OracleParameter("MAIN", intMain))
            cmd.Parameters.Add(New OracleParameter("SUB", intSub))
            ' The messages are cleared first, so a missing row or an error leaves them empty.
            mstrMsg_1 = ""
            mstrMsg_2 = ""
            Try
                Using rdr As OracleDataReader = cmd.ExecuteReader()
                    If Not rdr.Read() Then Return False
                    mstrMsg_1 = Trim(CStr(rdr("MSG1")))
                    mstrMsg_2 = Trim(CStr(rdr("MSG2")))
                End Using
                Return True
            Catch ex As Exception
                psbログ出力ERR(gstrPGMID, cmd.CommandText, ex)
                Return False
            End Try
        End Function

        ''' <summary>Appends the program, the SQL and the error to the log folder's file.</summary>
        Public Sub psbログ出力ERR(ByVal strPGMID As String, ByVal strSQL As String, ByVal ex As Exception)
            Dim strPath As String = Xml初期設定.XmlLOG_PATH
            If String.IsNullOrEmpty(strPath) Then strPath = mstrPATH
            ' CreateDirectory does nothing when the folder already exists.
            Directory.CreateDirectory(strPath)
            ' Each error becomes one tab-separated line of time, program, SQL and message in
            ' "<program>_ERR.log", appended in Shift_JIS.
            File.AppendAllText(Path.Combine(strPath, strPGMID & "_ERR.log"),
                Format(Now, "yyyy/MM/dd HH:mm:ss") & vbTab & strPGMID & vbTab & strSQL & vbTab &
                If(ex Is Nothing, "", ex.Message) & vbCrLf, Shift_JIS)
        End Sub

        ''' <summary>
        ''' Asks for the output file. Status 0 chosen, 1 cancelled, 2 wrong extension, 9 error.
        ''' </summary>
        Public Sub pfcCSV_Write_Main()
            Try
                Using dlg As New SaveFileDialog
                    ' The folder is created first so the dialog can open in it.
                    If mstrCSV_Write_Path <> "" Then Directory.CreateDirectory(mstrCSV_Write_Path)
                    dlg.Title = mstrCSV_Write_Title
                    dlg.InitialDirectory = mstrCSV_Write_Path
                    dlg.FileName = mstrCSV_Write_Name
                    dlg.Filter = mstrCSV_Write_Filter
                    ' The name is kept exactly as typed, so the extension check below sees what
                    ' the user entered.
                    dlg.AddExtension = False
                    If dlg.ShowDialog() <> DialogResult.OK Then
                        mintCSV_Write_Status = 1
                    ElseIf Not dlg.FileName.ToUpper.EndsWith(mstrCSV_Write_Filter_Chk.ToUpper) Then
                        mintCSV_Write_Status = 2
                    Else
                        mstrCSV_Write_File_Name = dlg.FileName
                        ' The folder is kept so the next dialog opens where the last file was
                        ' saved.
                        mstrCSV_Write_Path = Path.GetDirectoryName(dlg.FileName)
                        mintCSV_Write_Status = 0
                    End If
                End Using
            Catch ex As Exception
                psbログ出力ERR(gstrPGMID, mstrCSV_Write_Name, ex)
                mintCSV_Write_Status = 9
            End Try
        End Sub

        ''' <summary>
        ''' Writes strText in Shift_JIS: blnAppend False creates the file with the text as given,
        ''' True appends it as one line.
        ''' </summary>
        Public Function pfcCSV_Write_Item(ByVal strPGMID As String, ByVal blnAppend As Boolean, ByVal strText As String) As Boolean
            Try
                If blnAppend Then
                    ' Appending adds CRLF. Create mode adds no line end and replaces any existing
                    ' file, so the first line must end with its own CRLF or the next append joins
                    ' it.
                    File.AppendAllText(mstrCSV_Write_File_Name, strText & vbCrLf, Shift_JIS)
                Else
                    File.WriteAllText(mstrCSV_Write_File_Name, strText, Shift_JIS)
                End If
                Return True
            Catch ex As Exception
                ' Errors are logged under the caller's program id with the file name in the SQL
                ' column.
                psbログ出力ERR(strPGMID, mstrCSV_Write_File_Name, ex)
                Return False
            End Try
        End Function

    End Class

End Namespace
