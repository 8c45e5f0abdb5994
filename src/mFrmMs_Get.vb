Imports Oracle.DataAccess.Client

''' <summary>
''' Master search: lists code and name of master mintInMaster (14 担当者, 8 仕入先) for company
''' mintInKaisya in code order. Enter or a double-click chooses a row (mblnOutFlag, mlngOutCD).
''' </summary>
Public Class mFrmMs_Get
    Inherits Form

    Public mcnnMate As OracleConnection
    Public mobjCmn As clsCommDB.mclsCommDB
    ''' <summary>
    ''' 14 selects TANTO, and any other value selects SIIRE.
    ''' </summary>
    Public mintInMaster As Integer
    Public mintInKaisya As Integer
    ''' <summary>
    ''' The two optional code ranges are inclusive and both apply when both flags are set.
    ''' </summary>
    Public mblnInCond1_Flag As Boolean
    Public mstrInCond1_Name As String
    Public mlngInCond1_From As Long
    Public mlngInCond1_To As Long
    Public mblnInCond2_Flag As Boolean
    Public mstrInCond2_Name As String
    Public mlngInCond2_From As Long
    Public mlngInCond2_To As Long
    ''' <summary>
    ''' subList resets this to False, so it is True only after a row was chosen this time.
    ''' </summary>
    Public mblnOutFlag As Boolean
    Public mlngOutCD As Long

    Private ReadOnly lvwList As New ListView With {.Dock = DockStyle.Fill, .View = View.Details,
        .FullRowSelect = True, .MultiSelect = False, .HideSelection = False, .Font = New Font("ＭＳ ゴシック", 12.0F)}

    Public Sub New()
        Me.Size = New Size(420, 480)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' KeyPreview lets Enter and Escape reach OnKeyDown while the list has the focus.
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MaximizeBox = False
        lvwList.Columns.Add("コード", 100, HorizontalAlignment.Right)
        lvwList.Columns.Add("名称", 280)
        Controls.Add(lvwList)
        AddHandler lvwList.DoubleClick, Sub() subChoose()
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As EventArgs)
        MyBase.OnVisibleChanged(e)
        ' The list is reloaded each time the form is shown, so the inputs must be set before it is
        ' shown.
        If Visible Then subList()
    End Sub

    Private Sub subList()
        ' The table name comes only from these two fixed choices. Every value goes in as a
        ' parameter.
        Dim strTable As String = If(mintInMaster = 14, "TANTO", "SIIRE")
        Me.Text = If(mintInMaster = 14, "担当者検索", "仕入先検索")
        mblnOutFlag = False
        ' Parameters bind in the order the conditions are appended: KAISYA, FROM1, TO1, FROM2,
        ' TO2.
        Dim cmd As New OracleCommand("SELECT CD, NAME FROM " & strTable & " WHERE KAISYA = :KAISYA", mcnnMate)
        cmd.Parameters.Add(New OracleParameter("KAISYA", mintInKaisya))
        If mblnInCond1_Flag Then
            ' BETWEEN includes both ends, so a range of 100 to 199 lists 100 and 199.
            cmd.CommandText &= " AND CD BETWEEN :FROM1 AND :TO1"
            cmd.Parameters.Add(New OracleParameter("FROM1", mlngInCond1_From))
            cmd.Parameters.Add(New OracleParameter("TO1", mlngInCond1_To))
        End If
        If mblnInCond2_Flag Then
            cmd.CommandText &= " AND CD BETWEEN :FROM2 AND :TO2"
            cmd.Parameters.Add(New OracleParameter("FROM2", mlngInCond2_From))
            cmd.Parameters.Add(New OracleParameter("TO2", mlngInCond2_To))
        End If
        cmd.CommandText &= " ORDER BY CD"
        lvwList.Items.Clear()
        Using rdr As OracleDataReader = cmd.ExecuteReader()
            While rdr.Read()
                lvwList.Items.Add(New ListViewItem({CStr(rdr("CD")), CStr(rdr("NAME"))}))
            End While
        End Using
        If lvwList.Items.Count > 0 Then
            ' The first row is preselected so that Enter alone chooses it.
            lvwList.Items(0).Selected = True
            lvwList.Items(0).Focused = True
        End If
        lvwList.Focus()
    End Sub

    Private Sub subChoose()
        If lvwList.SelectedItems.Count = 0 Then Exit Sub
        ' The code is read back from the first column's text.
        mlngOutCD = CLng(lvwList.SelectedItems(0).Text)
        mblnOutFlag = True
        Close()
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter Then
            subChoose()
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes with mblnOutFlag still False.
            Close()
        End If
    End Sub

End Class
