<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmH8107MT_Print
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CntFP = New cntFkeyPanel86.cntFkeyPanel86()
        Me.CntHP = New cntHaedPanel86.cntHeadPanel86()
        Me.lblSiire = New System.Windows.Forms.Label()
        Me.txtSiireS = New NnsTextBox.NnsTextBox()
        Me.txtSiireE = New NnsTextBox.NnsTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtHinbannE = New NnsTextBox.NnsTextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtHinbannS = New NnsTextBox.NnsTextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtBumonE = New NnsTextBox.NnsTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtBumonS = New NnsTextBox.NnsTextBox()
        Me.SuspendLayout()
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(-4, 466)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(790, 99)
        Me.CntFP.TabIndex = 9999
        Me.CntFP.TabStop = False
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, 0)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(784, 116)
        Me.CntHP.TabIndex = 6
        '
        'lblSiire
        '
        Me.lblSiire.BackColor = System.Drawing.Color.Transparent
        Me.lblSiire.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSiire.Location = New System.Drawing.Point(246, 154)
        Me.lblSiire.Name = "lblSiire"
        Me.lblSiire.Size = New System.Drawing.Size(90, 22)
        Me.lblSiire.TabIndex = 10
        Me.lblSiire.Text = "仕入先 :"
        Me.lblSiire.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSiireS
        '
        Me.txtSiireS.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSiireS.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiireS.HideSelection = False
        Me.txtSiireS.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSiireS.Location = New System.Drawing.Point(338, 154)
        Me.txtSiireS.MaxLength = 3
        Me.txtSiireS.Name = "txtSiireS"
        Me.txtSiireS.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtSiireS.NnsDecimal = 0
        Me.txtSiireS.NnsDefault = "0"
        Me.txtSiireS.NnsErrValue = True
        Me.txtSiireS.NnsExitCheck = False
        Me.txtSiireS.NnsFormat = ""
        Me.txtSiireS.NnsMaxByte = 3
        Me.txtSiireS.NnsMaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtSiireS.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSiireS.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtSiireS.NnsMsg = "入力は 1-999 です。"
        Me.txtSiireS.NnsNextFocus = True
        Me.txtSiireS.NnsOnlyChar = ""
        Me.txtSiireS.NnsSelAll = True
        Me.txtSiireS.Nnsﾏｲﾅｽ = False
        Me.txtSiireS.Size = New System.Drawing.Size(60, 22)
        Me.txtSiireS.TabIndex = 0
        Me.txtSiireS.Tag = "1"
        Me.txtSiireS.Text = "999"
        Me.txtSiireS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSiireE
        '
        Me.txtSiireE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtSiireE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSiireE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSiireE.Location = New System.Drawing.Point(434, 154)
        Me.txtSiireE.MaxLength = 3
        Me.txtSiireE.Name = "txtSiireE"
        Me.txtSiireE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtSiireE.NnsDecimal = 0
        Me.txtSiireE.NnsDefault = "0"
        Me.txtSiireE.NnsErrValue = True
        Me.txtSiireE.NnsExitCheck = False
        Me.txtSiireE.NnsFormat = ""
        Me.txtSiireE.NnsMaxByte = 3
        Me.txtSiireE.NnsMaxValue = New Decimal(New Integer() {999, 0, 0, 0})
        Me.txtSiireE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtSiireE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtSiireE.NnsMsg = "入力は 1-999 です。"
        Me.txtSiireE.NnsNextFocus = True
        Me.txtSiireE.NnsOnlyChar = ""
        Me.txtSiireE.NnsSelAll = True
        Me.txtSiireE.Nnsﾏｲﾅｽ = False
        Me.txtSiireE.Size = New System.Drawing.Size(60, 22)
        Me.txtSiireE.TabIndex = 1
        Me.txtSiireE.Tag = "1"
        Me.txtSiireE.Text = "999"
        Me.txtSiireE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(400, 154)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 22)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "～"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(400, 192)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 22)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "～"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtHinbannE
        '
        Me.txtHinbannE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtHinbannE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHinbannE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHinbannE.Location = New System.Drawing.Point(434, 192)
        Me.txtHinbannE.MaxLength = 5
        Me.txtHinbannE.Name = "txtHinbannE"
        Me.txtHinbannE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtHinbannE.NnsDecimal = 0
        Me.txtHinbannE.NnsDefault = "0"
        Me.txtHinbannE.NnsErrValue = True
        Me.txtHinbannE.NnsExitCheck = False
        Me.txtHinbannE.NnsFormat = ""
        Me.txtHinbannE.NnsMaxByte = 5
        Me.txtHinbannE.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtHinbannE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHinbannE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtHinbannE.NnsMsg = "入力は 1-99999 です。"
        Me.txtHinbannE.NnsNextFocus = True
        Me.txtHinbannE.NnsOnlyChar = ""
        Me.txtHinbannE.NnsSelAll = True
        Me.txtHinbannE.Nnsﾏｲﾅｽ = False
        Me.txtHinbannE.Size = New System.Drawing.Size(60, 22)
        Me.txtHinbannE.TabIndex = 3
        Me.txtHinbannE.Tag = "1"
        Me.txtHinbannE.Text = "999"
        Me.txtHinbannE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(246, 192)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 22)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "品番 :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtHinbannS
        '
        Me.txtHinbannS.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtHinbannS.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHinbannS.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHinbannS.Location = New System.Drawing.Point(338, 192)
        Me.txtHinbannS.MaxLength = 5
        Me.txtHinbannS.Name = "txtHinbannS"
        Me.txtHinbannS.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtHinbannS.NnsDecimal = 0
        Me.txtHinbannS.NnsDefault = "0"
        Me.txtHinbannS.NnsErrValue = True
        Me.txtHinbannS.NnsExitCheck = False
        Me.txtHinbannS.NnsFormat = ""
        Me.txtHinbannS.NnsMaxByte = 5
        Me.txtHinbannS.NnsMaxValue = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.txtHinbannS.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHinbannS.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtHinbannS.NnsMsg = "入力は 1-99999 です。"
        Me.txtHinbannS.NnsNextFocus = True
        Me.txtHinbannS.NnsOnlyChar = ""
        Me.txtHinbannS.NnsSelAll = True
        Me.txtHinbannS.Nnsﾏｲﾅｽ = False
        Me.txtHinbannS.Size = New System.Drawing.Size(60, 22)
        Me.txtHinbannS.TabIndex = 2
        Me.txtHinbannS.Tag = "1"
        Me.txtHinbannS.Text = "999"
        Me.txtHinbannS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(400, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 22)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "～"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtBumonE
        '
        Me.txtBumonE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtBumonE.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBumonE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBumonE.Location = New System.Drawing.Point(434, 228)
        Me.txtBumonE.MaxLength = 4
        Me.txtBumonE.Name = "txtBumonE"
        Me.txtBumonE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtBumonE.NnsDecimal = 0
        Me.txtBumonE.NnsDefault = "0"
        Me.txtBumonE.NnsErrValue = True
        Me.txtBumonE.NnsExitCheck = False
        Me.txtBumonE.NnsFormat = ""
        Me.txtBumonE.NnsMaxByte = 4
        Me.txtBumonE.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtBumonE.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBumonE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtBumonE.NnsMsg = "入力は 1-9999 です。"
        Me.txtBumonE.NnsNextFocus = True
        Me.txtBumonE.NnsOnlyChar = ""
        Me.txtBumonE.NnsSelAll = True
        Me.txtBumonE.Nnsﾏｲﾅｽ = False
        Me.txtBumonE.Size = New System.Drawing.Size(60, 22)
        Me.txtBumonE.TabIndex = 5
        Me.txtBumonE.Tag = "1"
        Me.txtBumonE.Text = "999"
        Me.txtBumonE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(246, 228)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 22)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "部門 :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtBumonS
        '
        Me.txtBumonS.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtBumonS.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBumonS.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBumonS.Location = New System.Drawing.Point(338, 228)
        Me.txtBumonS.MaxLength = 4
        Me.txtBumonS.Name = "txtBumonS"
        Me.txtBumonS.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.Ascii
        Me.txtBumonS.NnsDecimal = 0
        Me.txtBumonS.NnsDefault = "0"
        Me.txtBumonS.NnsErrValue = True
        Me.txtBumonS.NnsExitCheck = False
        Me.txtBumonS.NnsFormat = ""
        Me.txtBumonS.NnsMaxByte = 4
        Me.txtBumonS.NnsMaxValue = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.txtBumonS.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtBumonS.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Number
        Me.txtBumonS.NnsMsg = "入力は 1-9999 です。"
        Me.txtBumonS.NnsNextFocus = True
        Me.txtBumonS.NnsOnlyChar = ""
        Me.txtBumonS.NnsSelAll = True
        Me.txtBumonS.Nnsﾏｲﾅｽ = False
        Me.txtBumonS.Size = New System.Drawing.Size(60, 22)
        Me.txtBumonS.TabIndex = 4
        Me.txtBumonS.Tag = "1"
        Me.txtBumonS.Text = "999"
        Me.txtBumonS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'mFrmH8107MT_Print
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtBumonE)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtBumonS)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtHinbannE)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtHinbannS)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtSiireE)
        Me.Controls.Add(Me.lblSiire)
        Me.Controls.Add(Me.txtSiireS)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.CntFP)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Name = "mFrmH8107MT_Print"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CntFP As cntFkeyPanel86.cntFkeyPanel86
    Friend WithEvents CntHP As cntHaedPanel86.cntHeadPanel86
    Friend WithEvents lblSiire As Label
    Private WithEvents txtSiireS As NnsTextBox.NnsTextBox
    Private WithEvents txtSiireE As NnsTextBox.NnsTextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Private WithEvents txtHinbannE As NnsTextBox.NnsTextBox
    Friend WithEvents Label3 As Label
    Private WithEvents txtHinbannS As NnsTextBox.NnsTextBox
    Friend WithEvents Label4 As Label
    Private WithEvents txtBumonE As NnsTextBox.NnsTextBox
    Friend WithEvents Label5 As Label
    Private WithEvents txtBumonS As NnsTextBox.NnsTextBox
End Class
