Imports Oracle.DataAccess.Client

Namespace clsSYOHN

    ''' <summary>商品マスタ (SYOHN): read, change and delete one product.</summary>
    Public Class mclsSYOHN

        ''' <summary>
        ''' The key fields select the row for fnc商品_get and for the UPDATE. mintTNMTNO and mstrPGMID
        ''' are only written, never read back.
        ''' </summary>
        Public Structure SYOHN
            Dim mintKAISYA As Integer
            Dim mintTENPO As Integer
            Dim mlngCD As Long
            Dim mintBUMON As Integer
            Dim mintCOLONO As Integer
            Dim mintTANABAN As Integer
            Dim mintHKOSU As Integer
            Dim mintHCDATE As Integer
            Dim mintBHDATE As Integer
            Dim mdecTEIKA As Decimal
            Dim mdecUKIN As Decimal
            Dim mdecDKIN As Decimal
            Dim mintSSDATE As Integer
            Dim mintESDATE As Integer
            Dim mintTNMTNO As Integer
            Dim mstrPGMID As String
        End Structure

        Public mcnnMate As OracleConnection
        Public mobjcommDB As clsCommDB.mclsCommDB
        ''' <summary>
        ''' This must be a transaction already begun on mcnnMate before FncSQL_write_Exec_No runs.
        ''' The caller commits it.
        ''' </summary>
        Public mtrnOracle As OracleTransaction

        ''' <summary>
        ''' This key serves the existing checks and the delete, while get and update use the key
        ''' inside mudtSYOHN(0). The two must agree when both are used on one product.
        ''' </summary>
        Public mintKaisya As Integer
        Public mintTenpo As Integer
        Public mlngCd As Long
        Public mudtSYOHN(0) As SYOHN
        ''' <summary>
        ''' Indexes run from 0 to 107. subSYOHN_UpDate_SQL reads only 8, 23, 30, 34, 36, 50, 55, 56,
        ''' 57 and 105 to 107.
        ''' </summary>
        Public mbln有効(107) As Boolean                                 '更新する項目

        ''' <summary>
        ''' A SQL builder fills this list and FncSQL_write_Exec_No consumes it. No other builder may
        ''' run between the two calls.
        ''' </summary>
        Private mlstParam As New List(Of OracleParameter)               '作成したSQLの値

        Private Function fncKey_Command(ByVal strSQL As String) As OracleCommand
            Dim cmd As New OracleCommand(strSQL, mcnnMate)
            cmd.Parameters.Add(New OracleParameter("KAISYA", mintKaisya))
            cmd.Parameters.Add(New OracleParameter("TENPO", mintTenpo))
            cmd.Parameters.Add(New OracleParameter("CD", mlngCd))
            Return cmd
        End Function

        ''' <summary>True when the product of mintKaisya, mintTenpo, mlngCd exists, deleted or not.</summary>
        Public Function fncSyohn_Check() As Boolean
            ' COUNT(*) always returns one row, so the scalar is never Nothing.
            Return fncKey_Command("SELECT COUNT(*) FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD").ExecuteScalar() > 0
        End Function

        ''' <summary>True when the product exists and is not deleted.</summary>
        Public Function fncSyohn_Check_NoDelete() As Boolean
            ' A live row has DELDATE 0. Sub商品_削除_UpDate sets it to the deletion date.
            Return fncKey_Command("SELECT COUNT(*) FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD AND DELDATE = 0").ExecuteScalar() > 0
        End Function

        Public Sub sub商品_Clear_All()
            ' A new structure zeroes every field, including the key.
            mudtSYOHN(0) = New SYOHN
            Array.Clear(mbln有効, 0, mbln有効.Length)
            mlstParam.Clear()
        End Sub

        ''' <summary>Reads the product keyed by mudtSYOHN(0) into its fields; True when found.</summary>
        Public Function fnc商品_get() As Boolean
            ' The key comes from mudtSYOHN(0), not from mintKaisya, mintTenpo and mlngCd.
            Dim cmd As New OracleCommand("SELECT BUMON, COLONO, TANABAN, HKOSU, HCDATE, BHDATE, TEIKA, UKIN, DKIN, SSDATE, ESDATE " &
                                         "FROM SYOHN WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD", mcnnMate)
            cmd.Parameters.Add(New OracleParameter("KAISYA", mudtSYOHN(0).mintKAISYA))
            cmd.Parameters.Add(New OracleParameter("TENPO", mudtSYOHN(0).mintTENPO))
            cmd.Parameters.Add(New OracleParameter("CD", mudtSYOHN(0).mlngCD))
            Using rdr As OracleDataReader = cmd.ExecuteReader()
                ' On a miss, the fields keep their previous values.
                If Not rdr.Read() Then Return False
                With mudtSYOHN(0)
                    .mintBUMON = CInt(rdr("BUMON"))
                    .mintCOLONO = CInt(rdr("COLONO"))
                    .mintTANABAN = CInt(rdr("TANABAN"))
                    .mintHKOSU = CInt(rdr("HKOSU"))
                    .mintHCDATE = CInt(rdr("HCDATE"))
                    .mintBHDATE = CInt(rdr("BHDATE"))
                    .mdecTEIKA = CDec(rdr("TEIKA"))
                    .mdecUKIN = CDec(rdr("UKIN"))
                    .mdecDKIN = CDec(rdr("DKIN"))
                    .mintSSDATE = CInt(rdr("SSDATE"))
                    .mintESDATE = CInt(rdr("ESDATE"))
                End With
            End Using
            Return True
        End Function

        ''' <summary>
        ''' Builds the UPDATE of the row keyed by mudtSYOHN(0), setting the columns whose mbln有効
        ''' flag is on; flag 8 writes the terminal and program.
        ''' </summary>
        Public Sub subSYOHN_UpDate_SQL(ByRef strSQL As String)
            Dim strSet As New List(Of String)
            ' The list is cleared so that positional binding sees only this statement's values, in
            ' placeholder order.
            mlstParam.Clear()
            With mudtSYOHN(0)
                If mbln有効(8) Then
                    subSet(strSet, "TNMTNO", .mintTNMTNO)
                    subSet(strSet, "PGMID", .mstrPGMID)
                End If
                If mbln有効(57) Then subSet(strSet, "BUMON", .mintBUMON)
                If mbln有効(23) Then subSet(strSet, "COLONO", .mintCOLONO)
                If mbln有効(105) Then subSet(strSet, "TANABAN", .mintTANABAN)
                If mbln有効(106) Then subSet(strSet, "HKOSU", .mintHKOSU)
                If mbln有効(107) Then subSet(strSet, "HCDATE", .mintHCDATE)
                If mbln有効(30) Then subSet(strSet, "BHDATE", .mintBHDATE)
                If mbln有効(34) Then subSet(strSet, "TEIKA", .mdecTEIKA)
                If mbln有効(36) Then subSet(strSet, "UKIN", .mdecUKIN)
                If mbln有効(50) Then subSet(strSet, "DKIN", .mdecDKIN)
                If mbln有効(55) Then subSet(strSet, "SSDATE", .mintSSDATE)
                If mbln有効(56) Then subSet(strSet, "ESDATE", .mintESDATE)
                ' The key values follow the SET values, matching the WHERE placeholders at the
                ' end. The KEY_ prefix keeps their names apart from the SET columns.
                mlstParam.Add(New OracleParameter("KEY_KAISYA", .mintKAISYA))
                mlstParam.Add(New OracleParameter("KEY_TENPO", .mintTENPO))
                mlstParam.Add(New OracleParameter("KEY_CD", .mlngCD))
            End With
            ' With flags 34 and 36 on, the statement is "UPDATE SYOHN SET TEIKA = :TEIKA, UKIN =
            ' :UKIN WHERE ...". At least one flag must be on, or the SET list is empty and
            ' execution fails.
            strSQL = "UPDATE SYOHN SET " & String.Join(", ", strSet) &
                     " WHERE KAISYA = :KEY_KAISYA AND TENPO = :KEY_TENPO AND CD = :KEY_CD"
        End Sub

        Private Sub subSet(ByVal strSet As List(Of String), ByVal strColumn As String, ByVal objValue As Object)
            ' Each placeholder takes its column's name, and its value is queued in the same order.
            strSet.Add(strColumn & " = :" & strColumn)
            mlstParam.Add(New OracleParameter(strColumn, objValue))
        End Sub

        ''' <summary>Builds the UPDATE that marks mintKaisya, mintTenpo, mlngCd deleted today.</summary>
        Public Sub Sub商品_削除_UpDate(ByRef strSQL As String)
            ' The deletion date is the server date, so the connection must be open.
            mobjcommDB.pfcGetSysdate()
            mlstParam.Clear()
            mlstParam.Add(New OracleParameter("DELDATE", mobjcommDB.mintSYSDATE))
            mlstParam.Add(New OracleParameter("TNMTNO", mudtSYOHN(0).mintTNMTNO))
            mlstParam.Add(New OracleParameter("PGMID", mudtSYOHN(0).mstrPGMID))
            ' The key comes from mintKaisya, mintTenpo and mlngCd. The terminal and program come
            ' from mudtSYOHN(0).
            mlstParam.Add(New OracleParameter("KAISYA", mintKaisya))
            mlstParam.Add(New OracleParameter("TENPO", mintTenpo))
            mlstParam.Add(New OracleParameter("CD", mlngCd))
            strSQL = "UPDATE SYOHN SET DELDATE = :DELDATE, TNMTNO = :TNMTNO, PGMID = :PGMID " &
                     "WHERE KAISYA = :KAISYA AND TENPO = :TENPO AND CD = :CD"
        End Sub

        ''' <summary>
        ''' Runs strSQL with its values in mtrnOracle. On failure it logs, rolls back and returns False.
        ''' </summary>
        Public Function FncSQL_write_Exec_No(ByVal strSQL As String) As Boolean
            Try
                Dim cmd As New OracleCommand(strSQL, mcnnMate)
                ' The statement joins the caller's transaction, so nothing is kept until the
                ' caller commits.
                cmd.Transaction = mtrnOracle
                cmd.Parameters.AddRange(mlstParam)
                cmd.ExecuteNonQuery()
                Return True
            Catch ex As Exception
                mobjcommDB.psbログ出力ERR(gstrPGMID, strSQL, ex)
                ' The rollback also undoes earlier statements in the same transaction. A new
                ' transaction is needed afterwards.
                mtrnOracle.Rollback()
                Return False
            End Try
        End Function

    End Class

End Namespace
