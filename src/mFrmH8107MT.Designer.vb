<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmH8107MT
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSiire = New System.Windows.Forms.Label()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.lblMemo1 = New System.Windows.Forms.Label()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.lbl処理区分 = New System.Windows.Forms.Label()
        Me.txtSIIRE = New NnsTextBox.NnsTextBox()
        Me.txtTEIKA = New NnsTextBox.NnsTextBox()
        Me.txtSSDATE = New NnsTextBox.NnsTextBox()
        Me.lblSSdate = New System.Windows.Forms.Label()
        Me.txtESDATE = New NnsTextBox.NnsTextBox()
        Me.lblESdate = New System.Windows.Forms.Label()
        Me.lblTEIKA = New System.Windows.Forms.Label()
        Me.txtUKIN = New NnsTextBox.NnsTextBox()
        Me.lblUKIN = New System.Windows.Forms.Label()
        Me.txtDkin = New NnsTextBox.NnsTextBox()
        Me.lblDKIN = New System.Windows.Forms.Label()
        Me.txtBumon = New NnsTextBox.NnsTextBox()
        Me.lblBumon = New System.Windows.Forms.Label()
        Me.txtColoNo = New NnsTextBox.NnsTextBox()
        Me.lblCOLONO = New System.Windows.Forms.Label()
        Me.txtTANABAN = New NnsTextBox.NnsTextBox()
        Me.lblTANABAN = New System.Windows.Forms.Label()
        Me.txtHKOSU = New NnsTextBox.NnsTextBox()
        Me.lblHKOSU = New System.Windows.Forms.Label()
        Me.txtHCDATE = New NnsTextBox.NnsTextBox()
        Me.lblHCDATE = New System.Windows.Forms.Label()
        Me.txtBHDATE = New NnsTextBox.NnsTextBox()
        Me.lblBHDATE = New System.Windows.Forms.Label()
        Me.lblColorN = New System.Windows.Forms.Label()
        Me.lblHinbanN = New System.Windows.Forms.Label()
        Me.txtHINBANN = New NnsTextBox.NnsTextBox()
        Me.txtCOLORN = New NnsTextBox.NnsTextBox()
        Me.txtSYOHN = New NnsTextBox.NnsTextBox()
        Me.lblSyohn = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSiire
        '
        Me.lblSiire.BackColor = System.Drawing.Color.Transparent
        Me.lblSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiire.Location = New System.Drawing.Point(20, 106)
        Me.lblSiire.Name = "lblSiire"
        Me.lblSiire.Size = New System.Drawing.Size(90, 22)
        Me.lblSiire.TabIndex = 0
        Me.lblSiire.Text = "仕入先*:"
        Me.lblSiire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 0
        Me.CntFP.TabStop = False
        '
        'lblMemo1
        '
        Me.lblMemo1.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo1.ForeColor = System.Drawing.Color.Blue
        Me.lblMemo1.Location = New System.Drawing.Point(7, 583)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(996, 24)
        Me.lblMemo1.TabIndex = 0
        Me.lblMemo1.Text = "コードを入力してください　１－999999"
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblMemo1.Visible = False
        '
        'CntHP
        '
        Me.CntHP.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 0
        Me.CntHP.TabStop = False
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.LightGreen
        Me.lbl処理区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.Location = New System.Drawing.Point(4, 60)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(256, 32)
        Me.lbl処理区分.TabIndex = 0
        '
        'txtSIIRE
        '
        Me.txtSIIRE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSIIRE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSIIRE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSIIRE.Location = New System.Drawing.Point(108, 106)
        Me.txtSIIRE.MaxLength = 3
        Me.txtSIIRE.Name = "txtSIIRE"
        Me.txtSIIRE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtSIIRE.NnsDecimal = 0
        Me.txtSIIRE.NnsDefault = ""
        Me.txtSIIRE.NnsErrValue = False
        Me.txtSIIRE.NnsExitCheck = True
        Me.txtSIIRE.NnsFormat = ""
        Me.txtSIIRE.NnsMaxByte = 3
        Me.txtSIIRE.NnsMaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtSIIRE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSIIRE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_Ver2
        Me.txtSIIRE.NnsMsg = "入力は 1-999 です。"
        Me.txtSIIRE.NnsNextFocus = True
        Me.txtSIIRE.NnsOnlyChar = ""
        Me.txtSIIRE.NnsSelAll = True
        Me.txtSIIRE.Nnsﾏｲﾅｽ = False
        Me.txtSIIRE.Size = New System.Drawing.Size(60, 22)
        Me.txtSIIRE.TabIndex = 0
        Me.txtSIIRE.Tag = "1"
        Me.txtSIIRE.Text = "999"
        Me.txtSIIRE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTEIKA
        '
        Me.txtTEIKA.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTEIKA.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTEIKA.Location = New System.Drawing.Point(622, 220)
        Me.txtTEIKA.MaxLength = 9
        Me.txtTEIKA.Name = "txtTEIKA"
        Me.txtTEIKA.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtTEIKA.NnsDecimal = 0
        Me.txtTEIKA.NnsDefault = ""
        Me.txtTEIKA.NnsErrValue = False
        Me.txtTEIKA.NnsExitCheck = True
        Me.txtTEIKA.NnsFormat = "#,##0"
        Me.txtTEIKA.NnsMaxByte = 9
        Me.txtTEIKA.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtTEIKA.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTEIKA.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtTEIKA.NnsMsg = "入力は 0-9999999　です。"
        Me.txtTEIKA.NnsNextFocus = True
        Me.txtTEIKA.NnsOnlyChar = ""
        Me.txtTEIKA.NnsSelAll = True
        Me.txtTEIKA.Nnsﾏｲﾅｽ = False
        Me.txtTEIKA.Size = New System.Drawing.Size(96, 22)
        Me.txtTEIKA.TabIndex = 10
        Me.txtTEIKA.Tag = "38"
        Me.txtTEIKA.Text = "999,999,999"
        Me.txtTEIKA.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSSDATE
        '
        Me.txtSSDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSSDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSSDATE.Location = New System.Drawing.Point(622, 310)
        Me.txtSSDATE.Name = "txtSSDATE"
        Me.txtSSDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtSSDATE.NnsDecimal = 0
        Me.txtSSDATE.NnsDefault = ""
        Me.txtSSDATE.NnsErrValue = False
        Me.txtSSDATE.NnsExitCheck = True
        Me.txtSSDATE.NnsFormat = ""
        Me.txtSSDATE.NnsMaxByte = 10
        Me.txtSSDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtSSDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSSDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE8
        Me.txtSSDATE.NnsMsg = "入力は 日付　です。"
        Me.txtSSDATE.NnsNextFocus = True
        Me.txtSSDATE.NnsOnlyChar = ""
        Me.txtSSDATE.NnsSelAll = True
        Me.txtSSDATE.Nnsﾏｲﾅｽ = False
        Me.txtSSDATE.Size = New System.Drawing.Size(96, 22)
        Me.txtSSDATE.TabIndex = 13
        Me.txtSSDATE.Tag = "38"
        Me.txtSSDATE.Text = "9999/99/99"
        Me.txtSSDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSSdate
        '
        Me.lblSSdate.BackColor = System.Drawing.Color.Transparent
        Me.lblSSdate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSSdate.Location = New System.Drawing.Point(514, 310)
        Me.lblSSdate.Name = "lblSSdate"
        Me.lblSSdate.Size = New System.Drawing.Size(106, 22)
        Me.lblSSdate.TabIndex = 76
        Me.lblSSdate.Text = "当初仕入日 :"
        Me.lblSSdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtESDATE
        '
        Me.txtESDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtESDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtESDATE.Location = New System.Drawing.Point(622, 340)
        Me.txtESDATE.Name = "txtESDATE"
        Me.txtESDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtESDATE.NnsDecimal = 0
        Me.txtESDATE.NnsDefault = ""
        Me.txtESDATE.NnsErrValue = False
        Me.txtESDATE.NnsExitCheck = True
        Me.txtESDATE.NnsFormat = ""
        Me.txtESDATE.NnsMaxByte = 10
        Me.txtESDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtESDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtESDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE8
        Me.txtESDATE.NnsMsg = "入力は 日付　です。"
        Me.txtESDATE.NnsNextFocus = True
        Me.txtESDATE.NnsOnlyChar = ""
        Me.txtESDATE.NnsSelAll = True
        Me.txtESDATE.Nnsﾏｲﾅｽ = False
        Me.txtESDATE.Size = New System.Drawing.Size(96, 22)
        Me.txtESDATE.TabIndex = 14
        Me.txtESDATE.Tag = "38"
        Me.txtESDATE.Text = "1234/56/78"
        Me.txtESDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblESdate
        '
        Me.lblESdate.BackColor = System.Drawing.Color.Transparent
        Me.lblESdate.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblESdate.Location = New System.Drawing.Point(514, 340)
        Me.lblESdate.Name = "lblESdate"
        Me.lblESdate.Size = New System.Drawing.Size(106, 22)
        Me.lblESdate.TabIndex = 78
        Me.lblESdate.Text = "最新仕入日 :"
        Me.lblESdate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblTEIKA
        '
        Me.lblTEIKA.BackColor = System.Drawing.Color.Transparent
        Me.lblTEIKA.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTEIKA.Location = New System.Drawing.Point(514, 220)
        Me.lblTEIKA.Name = "lblTEIKA"
        Me.lblTEIKA.Size = New System.Drawing.Size(106, 22)
        Me.lblTEIKA.TabIndex = 54
        Me.lblTEIKA.Text = "標準売価 :"
        Me.lblTEIKA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUKIN
        '
        Me.txtUKIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtUKIN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtUKIN.Location = New System.Drawing.Point(622, 250)
        Me.txtUKIN.MaxLength = 9
        Me.txtUKIN.Name = "txtUKIN"
        Me.txtUKIN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtUKIN.NnsDecimal = 0
        Me.txtUKIN.NnsDefault = ""
        Me.txtUKIN.NnsErrValue = False
        Me.txtUKIN.NnsExitCheck = True
        Me.txtUKIN.NnsFormat = "#,##0"
        Me.txtUKIN.NnsMaxByte = 9
        Me.txtUKIN.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.txtUKIN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtUKIN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtUKIN.NnsMsg = "入力は 0-9999999　です。"
        Me.txtUKIN.NnsNextFocus = True
        Me.txtUKIN.NnsOnlyChar = ""
        Me.txtUKIN.NnsSelAll = True
        Me.txtUKIN.Nnsﾏｲﾅｽ = False
        Me.txtUKIN.Size = New System.Drawing.Size(96, 22)
        Me.txtUKIN.TabIndex = 11
        Me.txtUKIN.Tag = "38"
        Me.txtUKIN.Text = "999999999"
        Me.txtUKIN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblUKIN
        '
        Me.lblUKIN.BackColor = System.Drawing.Color.Transparent
        Me.lblUKIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblUKIN.Location = New System.Drawing.Point(514, 250)
        Me.lblUKIN.Name = "lblUKIN"
        Me.lblUKIN.Size = New System.Drawing.Size(106, 22)
        Me.lblUKIN.TabIndex = 86
        Me.lblUKIN.Text = "特売売価 :"
        Me.lblUKIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtDkin
        '
        Me.txtDkin.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtDkin.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtDkin.Location = New System.Drawing.Point(622, 280)
        Me.txtDkin.MaxLength = 9
        Me.txtDkin.Name = "txtDkin"
        Me.txtDkin.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtDkin.NnsDecimal = 0
        Me.txtDkin.NnsDefault = ""
        Me.txtDkin.NnsErrValue = False
        Me.txtDkin.NnsExitCheck = True
        Me.txtDkin.NnsFormat = "#,##0.00"
        Me.txtDkin.NnsMaxByte = 9
        Me.txtDkin.NnsMaxValue = New Decimal(New Integer() {999999999, 0, 0, 131072})
        Me.txtDkin.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtDkin.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtDkin.NnsMsg = "入力は 0-9999999　です。"
        Me.txtDkin.NnsNextFocus = True
        Me.txtDkin.NnsOnlyChar = ""
        Me.txtDkin.NnsSelAll = True
        Me.txtDkin.Nnsﾏｲﾅｽ = False
        Me.txtDkin.Size = New System.Drawing.Size(96, 22)
        Me.txtDkin.TabIndex = 12
        Me.txtDkin.Tag = "38"
        Me.txtDkin.Text = "999999999"
        Me.txtDkin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblDKIN
        '
        Me.lblDKIN.BackColor = System.Drawing.Color.Transparent
        Me.lblDKIN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblDKIN.Location = New System.Drawing.Point(514, 280)
        Me.lblDKIN.Name = "lblDKIN"
        Me.lblDKIN.Size = New System.Drawing.Size(106, 22)
        Me.lblDKIN.TabIndex = 88
        Me.lblDKIN.Text = "特売原価 :"
        Me.lblDKIN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBumon
        '
        Me.txtBumon.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBumon.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBumon.Location = New System.Drawing.Point(358, 220)
        Me.txtBumon.MaxLength = 4
        Me.txtBumon.Name = "txtBumon"
        Me.txtBumon.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtBumon.NnsDecimal = 0
        Me.txtBumon.NnsDefault = ""
        Me.txtBumon.NnsErrValue = False
        Me.txtBumon.NnsExitCheck = True
        Me.txtBumon.NnsFormat = "0"
        Me.txtBumon.NnsMaxByte = 4
        Me.txtBumon.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtBumon.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBumon.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtBumon.NnsMsg = "入力は 0-9999　です。"
        Me.txtBumon.NnsNextFocus = True
        Me.txtBumon.NnsOnlyChar = ""
        Me.txtBumon.NnsSelAll = True
        Me.txtBumon.Nnsﾏｲﾅｽ = False
        Me.txtBumon.Size = New System.Drawing.Size(96, 22)
        Me.txtBumon.TabIndex = 4
        Me.txtBumon.Tag = "38"
        Me.txtBumon.Text = "9999"
        Me.txtBumon.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBumon
        '
        Me.lblBumon.BackColor = System.Drawing.Color.Transparent
        Me.lblBumon.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBumon.Location = New System.Drawing.Point(250, 220)
        Me.lblBumon.Name = "lblBumon"
        Me.lblBumon.Size = New System.Drawing.Size(106, 22)
        Me.lblBumon.TabIndex = 90
        Me.lblBumon.Text = "部門ｺｰﾄﾞ :"
        Me.lblBumon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtColoNo
        '
        Me.txtColoNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtColoNo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtColoNo.Location = New System.Drawing.Point(358, 250)
        Me.txtColoNo.MaxLength = 4
        Me.txtColoNo.Name = "txtColoNo"
        Me.txtColoNo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtColoNo.NnsDecimal = 0
        Me.txtColoNo.NnsDefault = ""
        Me.txtColoNo.NnsErrValue = False
        Me.txtColoNo.NnsExitCheck = True
        Me.txtColoNo.NnsFormat = "0"
        Me.txtColoNo.NnsMaxByte = 4
        Me.txtColoNo.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtColoNo.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtColoNo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtColoNo.NnsMsg = "入力は 0-9999　です。"
        Me.txtColoNo.NnsNextFocus = True
        Me.txtColoNo.NnsOnlyChar = ""
        Me.txtColoNo.NnsSelAll = True
        Me.txtColoNo.Nnsﾏｲﾅｽ = False
        Me.txtColoNo.Size = New System.Drawing.Size(96, 22)
        Me.txtColoNo.TabIndex = 5
        Me.txtColoNo.Tag = "38"
        Me.txtColoNo.Text = "9999"
        Me.txtColoNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblCOLONO
        '
        Me.lblCOLONO.BackColor = System.Drawing.Color.Transparent
        Me.lblCOLONO.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblCOLONO.Location = New System.Drawing.Point(250, 250)
        Me.lblCOLONO.Name = "lblCOLONO"
        Me.lblCOLONO.Size = New System.Drawing.Size(106, 22)
        Me.lblCOLONO.TabIndex = 92
        Me.lblCOLONO.Text = "カラーｺｰﾄﾞ :"
        Me.lblCOLONO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTANABAN
        '
        Me.txtTANABAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTANABAN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTANABAN.Location = New System.Drawing.Point(358, 280)
        Me.txtTANABAN.MaxLength = 8
        Me.txtTANABAN.Name = "txtTANABAN"
        Me.txtTANABAN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtTANABAN.NnsDecimal = 0
        Me.txtTANABAN.NnsDefault = ""
        Me.txtTANABAN.NnsErrValue = False
        Me.txtTANABAN.NnsExitCheck = True
        Me.txtTANABAN.NnsFormat = "0"
        Me.txtTANABAN.NnsMaxByte = 8
        Me.txtTANABAN.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtTANABAN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtTANABAN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtTANABAN.NnsMsg = "入力は 0-99999999　です。"
        Me.txtTANABAN.NnsNextFocus = True
        Me.txtTANABAN.NnsOnlyChar = ""
        Me.txtTANABAN.NnsSelAll = True
        Me.txtTANABAN.Nnsﾏｲﾅｽ = False
        Me.txtTANABAN.Size = New System.Drawing.Size(96, 22)
        Me.txtTANABAN.TabIndex = 6
        Me.txtTANABAN.Tag = "38"
        Me.txtTANABAN.Text = "9999"
        Me.txtTANABAN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTANABAN
        '
        Me.lblTANABAN.BackColor = System.Drawing.Color.Transparent
        Me.lblTANABAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTANABAN.Location = New System.Drawing.Point(250, 280)
        Me.lblTANABAN.Name = "lblTANABAN"
        Me.lblTANABAN.Size = New System.Drawing.Size(106, 22)
        Me.lblTANABAN.TabIndex = 94
        Me.lblTANABAN.Text = "棚番号 :"
        Me.lblTANABAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHKOSU
        '
        Me.txtHKOSU.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHKOSU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHKOSU.Location = New System.Drawing.Point(358, 310)
        Me.txtHKOSU.MaxLength = 5
        Me.txtHKOSU.Name = "txtHKOSU"
        Me.txtHKOSU.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtHKOSU.NnsDecimal = 0
        Me.txtHKOSU.NnsDefault = ""
        Me.txtHKOSU.NnsErrValue = False
        Me.txtHKOSU.NnsExitCheck = True
        Me.txtHKOSU.NnsFormat = "#,##0"
        Me.txtHKOSU.NnsMaxByte = 5
        Me.txtHKOSU.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtHKOSU.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHKOSU.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC
        Me.txtHKOSU.NnsMsg = "入力は 0-99999　です。"
        Me.txtHKOSU.NnsNextFocus = True
        Me.txtHKOSU.NnsOnlyChar = ""
        Me.txtHKOSU.NnsSelAll = True
        Me.txtHKOSU.Nnsﾏｲﾅｽ = False
        Me.txtHKOSU.Size = New System.Drawing.Size(96, 22)
        Me.txtHKOSU.TabIndex = 7
        Me.txtHKOSU.Tag = "38"
        Me.txtHKOSU.Text = "9999"
        Me.txtHKOSU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHKOSU
        '
        Me.lblHKOSU.BackColor = System.Drawing.Color.Transparent
        Me.lblHKOSU.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHKOSU.Location = New System.Drawing.Point(250, 310)
        Me.lblHKOSU.Name = "lblHKOSU"
        Me.lblHKOSU.Size = New System.Drawing.Size(106, 22)
        Me.lblHKOSU.TabIndex = 96
        Me.lblHKOSU.Text = "発注個数 :"
        Me.lblHKOSU.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHCDATE
        '
        Me.txtHCDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHCDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHCDATE.Location = New System.Drawing.Point(358, 340)
        Me.txtHCDATE.Name = "txtHCDATE"
        Me.txtHCDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtHCDATE.NnsDecimal = 0
        Me.txtHCDATE.NnsDefault = ""
        Me.txtHCDATE.NnsErrValue = False
        Me.txtHCDATE.NnsExitCheck = True
        Me.txtHCDATE.NnsFormat = ""
        Me.txtHCDATE.NnsMaxByte = 10
        Me.txtHCDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtHCDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHCDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE8
        Me.txtHCDATE.NnsMsg = "入力は 日付　です。"
        Me.txtHCDATE.NnsNextFocus = True
        Me.txtHCDATE.NnsOnlyChar = ""
        Me.txtHCDATE.NnsSelAll = True
        Me.txtHCDATE.Nnsﾏｲﾅｽ = False
        Me.txtHCDATE.Size = New System.Drawing.Size(96, 22)
        Me.txtHCDATE.TabIndex = 8
        Me.txtHCDATE.Tag = "38"
        Me.txtHCDATE.Text = "9999/99/99"
        Me.txtHCDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblHCDATE
        '
        Me.lblHCDATE.BackColor = System.Drawing.Color.Transparent
        Me.lblHCDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHCDATE.Location = New System.Drawing.Point(250, 340)
        Me.lblHCDATE.Name = "lblHCDATE"
        Me.lblHCDATE.Size = New System.Drawing.Size(106, 22)
        Me.lblHCDATE.TabIndex = 98
        Me.lblHCDATE.Text = "発注日 :"
        Me.lblHCDATE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBHDATE
        '
        Me.txtBHDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBHDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBHDATE.Location = New System.Drawing.Point(358, 370)
        Me.txtBHDATE.Name = "txtBHDATE"
        Me.txtBHDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtBHDATE.NnsDecimal = 0
        Me.txtBHDATE.NnsDefault = ""
        Me.txtBHDATE.NnsErrValue = False
        Me.txtBHDATE.NnsExitCheck = True
        Me.txtBHDATE.NnsFormat = ""
        Me.txtBHDATE.NnsMaxByte = 10
        Me.txtBHDATE.NnsMaxValue = New Decimal(New Integer() {99999999, 0, 0, 0})
        Me.txtBHDATE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBHDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE8
        Me.txtBHDATE.NnsMsg = "入力は 日付　です。"
        Me.txtBHDATE.NnsNextFocus = True
        Me.txtBHDATE.NnsOnlyChar = ""
        Me.txtBHDATE.NnsSelAll = True
        Me.txtBHDATE.Nnsﾏｲﾅｽ = False
        Me.txtBHDATE.Size = New System.Drawing.Size(96, 22)
        Me.txtBHDATE.TabIndex = 9
        Me.txtBHDATE.Tag = "38"
        Me.txtBHDATE.Text = "9999/99/99"
        Me.txtBHDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblBHDATE
        '
        Me.lblBHDATE.BackColor = System.Drawing.Color.Transparent
        Me.lblBHDATE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblBHDATE.Location = New System.Drawing.Point(250, 370)
        Me.lblBHDATE.Name = "lblBHDATE"
        Me.lblBHDATE.Size = New System.Drawing.Size(106, 22)
        Me.lblBHDATE.TabIndex = 100
        Me.lblBHDATE.Text = "最新売変日 :"
        Me.lblBHDATE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblColorN
        '
        Me.lblColorN.BackColor = System.Drawing.Color.Transparent
        Me.lblColorN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblColorN.Location = New System.Drawing.Point(316, 106)
        Me.lblColorN.Name = "lblColorN"
        Me.lblColorN.Size = New System.Drawing.Size(90, 22)
        Me.lblColorN.TabIndex = 82
        Me.lblColorN.Text = "色番 :"
        Me.lblColorN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblHinbanN
        '
        Me.lblHinbanN.BackColor = System.Drawing.Color.Transparent
        Me.lblHinbanN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHinbanN.Location = New System.Drawing.Point(168, 106)
        Me.lblHinbanN.Name = "lblHinbanN"
        Me.lblHinbanN.Size = New System.Drawing.Size(90, 22)
        Me.lblHinbanN.TabIndex = 80
        Me.lblHinbanN.Text = "品番 :"
        Me.lblHinbanN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHINBANN
        '
        Me.txtHINBANN.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtHINBANN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHINBANN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHINBANN.Location = New System.Drawing.Point(256, 106)
        Me.txtHINBANN.MaxLength = 5
        Me.txtHINBANN.Name = "txtHINBANN"
        Me.txtHINBANN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtHINBANN.NnsDecimal = 0
        Me.txtHINBANN.NnsDefault = ""
        Me.txtHINBANN.NnsErrValue = False
        Me.txtHINBANN.NnsExitCheck = True
        Me.txtHINBANN.NnsFormat = ""
        Me.txtHINBANN.NnsMaxByte = 5
        Me.txtHINBANN.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtHINBANN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHINBANN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_Ver2
        Me.txtHINBANN.NnsMsg = "入力は 1-99999 です。"
        Me.txtHINBANN.NnsNextFocus = True
        Me.txtHINBANN.NnsOnlyChar = ""
        Me.txtHINBANN.NnsSelAll = True
        Me.txtHINBANN.Nnsﾏｲﾅｽ = False
        Me.txtHINBANN.Size = New System.Drawing.Size(60, 22)
        Me.txtHINBANN.TabIndex = 2
        Me.txtHINBANN.Tag = "2"
        Me.txtHINBANN.Text = "99999"
        Me.txtHINBANN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtCOLORN
        '
        Me.txtCOLORN.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtCOLORN.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCOLORN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtCOLORN.Location = New System.Drawing.Point(404, 106)
        Me.txtCOLORN.MaxLength = 2
        Me.txtCOLORN.Name = "txtCOLORN"
        Me.txtCOLORN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtCOLORN.NnsDecimal = 0
        Me.txtCOLORN.NnsDefault = ""
        Me.txtCOLORN.NnsErrValue = False
        Me.txtCOLORN.NnsExitCheck = True
        Me.txtCOLORN.NnsFormat = ""
        Me.txtCOLORN.NnsMaxByte = 2
        Me.txtCOLORN.NnsMaxValue = New Decimal(New Integer() {99, 0, 0, 0})
        Me.txtCOLORN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtCOLORN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_Ver2
        Me.txtCOLORN.NnsMsg = "入力は 1-99 です。"
        Me.txtCOLORN.NnsNextFocus = True
        Me.txtCOLORN.NnsOnlyChar = ""
        Me.txtCOLORN.NnsSelAll = True
        Me.txtCOLORN.Nnsﾏｲﾅｽ = False
        Me.txtCOLORN.Size = New System.Drawing.Size(60, 22)
        Me.txtCOLORN.TabIndex = 3
        Me.txtCOLORN.Tag = "3"
        Me.txtCOLORN.Text = "99"
        Me.txtCOLORN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSYOHN
        '
        Me.txtSYOHN.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSYOHN.Enabled = False
        Me.txtSYOHN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSYOHN.HideSelection = False
        Me.txtSYOHN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSYOHN.Location = New System.Drawing.Point(166, 132)
        Me.txtSYOHN.MaxLength = 13
        Me.txtSYOHN.Name = "txtSYOHN"
        Me.txtSYOHN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.ENG
        Me.txtSYOHN.NnsDecimal = 0
        Me.txtSYOHN.NnsDefault = ""
        Me.txtSYOHN.NnsErrValue = False
        Me.txtSYOHN.NnsExitCheck = True
        Me.txtSYOHN.NnsFormat = ""
        Me.txtSYOHN.NnsMaxByte = 13
        Me.txtSYOHN.NnsMaxValue = New Decimal(New Integer() {1316134911, 2328, 0, 0})
        Me.txtSYOHN.NnsMinValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.txtSYOHN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NUMERIC_Ver2
        Me.txtSYOHN.NnsMsg = "入力は 1-9999999999999 です。"
        Me.txtSYOHN.NnsNextFocus = True
        Me.txtSYOHN.NnsOnlyChar = ""
        Me.txtSYOHN.NnsSelAll = True
        Me.txtSYOHN.Nnsﾏｲﾅｽ = False
        Me.txtSYOHN.Size = New System.Drawing.Size(162, 26)
        Me.txtSYOHN.TabIndex = 4
        Me.txtSYOHN.Tag = "4"
        Me.txtSYOHN.Text = "1234567890123"
        Me.txtSYOHN.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblSyohn
        '
        Me.lblSyohn.BackColor = System.Drawing.Color.Transparent
        Me.lblSyohn.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSyohn.Location = New System.Drawing.Point(16, 134)
        Me.lblSyohn.Name = "lblSyohn"
        Me.lblSyohn.Size = New System.Drawing.Size(150, 26)
        Me.lblSyohn.TabIndex = 84
        Me.lblSyohn.Text = "商品コード :"
        Me.lblSyohn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mFrmH8107MT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblSyohn)
        Me.Controls.Add(Me.lblSiire)
        Me.Controls.Add(Me.txtSYOHN)
        Me.Controls.Add(Me.txtCOLORN)
        Me.Controls.Add(Me.txtSIIRE)
        Me.Controls.Add(Me.txtHINBANN)
        Me.Controls.Add(Me.txtBHDATE)
        Me.Controls.Add(Me.lblHinbanN)
        Me.Controls.Add(Me.lblBHDATE)
        Me.Controls.Add(Me.lblColorN)
        Me.Controls.Add(Me.txtHCDATE)
        Me.Controls.Add(Me.lblHCDATE)
        Me.Controls.Add(Me.txtHKOSU)
        Me.Controls.Add(Me.lblHKOSU)
        Me.Controls.Add(Me.txtTANABAN)
        Me.Controls.Add(Me.lblTANABAN)
        Me.Controls.Add(Me.txtColoNo)
        Me.Controls.Add(Me.lblCOLONO)
        Me.Controls.Add(Me.txtBumon)
        Me.Controls.Add(Me.lblBumon)
        Me.Controls.Add(Me.txtDkin)
        Me.Controls.Add(Me.lblDKIN)
        Me.Controls.Add(Me.txtUKIN)
        Me.Controls.Add(Me.lblUKIN)
        Me.Controls.Add(Me.txtESDATE)
        Me.Controls.Add(Me.lblESdate)
        Me.Controls.Add(Me.txtSSDATE)
        Me.Controls.Add(Me.lblSSdate)
        Me.Controls.Add(Me.txtTEIKA)
        Me.Controls.Add(Me.lblTEIKA)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.CntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "mFrmH8107MT"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "MTメンテナンス"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtSIIRE As NnsTextBox.NnsTextBox
    Friend WithEvents lblSiire As System.Windows.Forms.Label
    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents lbl処理区分 As System.Windows.Forms.Label
    Private WithEvents txtTEIKA As NnsTextBox.NnsTextBox
    Private WithEvents txtSSDATE As NnsTextBox.NnsTextBox
    Friend WithEvents lblSSdate As System.Windows.Forms.Label
    Private WithEvents txtESDATE As NnsTextBox.NnsTextBox
    Friend WithEvents lblESdate As System.Windows.Forms.Label
    Public WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Friend WithEvents lblTEIKA As System.Windows.Forms.Label
    Private WithEvents txtUKIN As NnsTextBox.NnsTextBox
    Friend WithEvents lblUKIN As System.Windows.Forms.Label
    Private WithEvents txtDkin As NnsTextBox.NnsTextBox
    Friend WithEvents lblDKIN As System.Windows.Forms.Label
    Private WithEvents txtBumon As NnsTextBox.NnsTextBox
    Friend WithEvents lblBumon As System.Windows.Forms.Label
    Private WithEvents txtColoNo As NnsTextBox.NnsTextBox
    Friend WithEvents lblCOLONO As System.Windows.Forms.Label
    Private WithEvents txtTANABAN As NnsTextBox.NnsTextBox
    Friend WithEvents lblTANABAN As System.Windows.Forms.Label
    Private WithEvents txtHKOSU As NnsTextBox.NnsTextBox
    Friend WithEvents lblHKOSU As System.Windows.Forms.Label
    Private WithEvents txtHCDATE As NnsTextBox.NnsTextBox
    Friend WithEvents lblHCDATE As System.Windows.Forms.Label
    Private WithEvents txtBHDATE As NnsTextBox.NnsTextBox
    Friend WithEvents lblBHDATE As System.Windows.Forms.Label
    Friend WithEvents lblColorN As System.Windows.Forms.Label
    Friend WithEvents lblHinbanN As System.Windows.Forms.Label
    Private WithEvents txtHINBANN As NnsTextBox.NnsTextBox
    Private WithEvents txtCOLORN As NnsTextBox.NnsTextBox
    Private WithEvents txtSYOHN As NnsTextBox.NnsTextBox
    Friend WithEvents lblSyohn As System.Windows.Forms.Label

End Class
