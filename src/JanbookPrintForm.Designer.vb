<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class JanbookPrintForm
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
        Me.CntHP = New cntHeadPanel.cntHeadPanel()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.txtHINBAN = New NnsTextBox.NnsTextBox()
        Me.lblHINBAN = New System.Windows.Forms.Label()
        Me.btnDeleteRow = New System.Windows.Forms.Button()
        Me.txtMAKER = New NnsTextBox.NnsTextBox()
        Me.lblMAKER = New System.Windows.Forms.Label()
        Me.lblMAKERNM = New System.Windows.Forms.Label()
        Me.cboMAKER = New System.Windows.Forms.ComboBox()
        Me.lblMemo1 = New System.Windows.Forms.Label()
        Me.MrsMEISAI = New GrapeCity.Win.MultiRow.GcMultiRow()
        Me.Template_H9712MK1 = New Template_H9712MK()
        CType(Me.MrsMEISAI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 1
        Me.CntHP.TabStop = False
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 2
        Me.CntFP.TabStop = False
        '
        'txtHINBAN
        '
        Me.txtHINBAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHINBAN.HideSelection = False
        Me.txtHINBAN.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHINBAN.Location = New System.Drawing.Point(432, 128)
        Me.txtHINBAN.MaxLength = 15
        Me.txtHINBAN.Name = "txtHINBAN"
        Me.txtHINBAN.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.半角
        Me.txtHINBAN.NnsDecimal = 0
        Me.txtHINBAN.NnsDefault = "0"
        Me.txtHINBAN.NnsErrValue = False
        Me.txtHINBAN.NnsExitCheck = True
        Me.txtHINBAN.NnsFormat = ""
        Me.txtHINBAN.NnsMaxByte = 15
        Me.txtHINBAN.NnsMaxValue = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.txtHINBAN.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtHINBAN.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Normal
        Me.txtHINBAN.NnsMsg = ""
        Me.txtHINBAN.NnsNextFocus = True
        Me.txtHINBAN.NnsOnlyChar = ""
        Me.txtHINBAN.NnsSelAll = True
        Me.txtHINBAN.Nnsﾏｲﾅｽ = False
        Me.txtHINBAN.Size = New System.Drawing.Size(168, 26)
        Me.txtHINBAN.TabIndex = 1
        Me.txtHINBAN.Tag = "2"
        Me.txtHINBAN.Text = "123456789012345"
        '
        'lblHINBAN
        '
        Me.lblHINBAN.BackColor = System.Drawing.Color.Transparent
        Me.lblHINBAN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblHINBAN.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHINBAN.Location = New System.Drawing.Point(288, 128)
        Me.lblHINBAN.Name = "lblHINBAN"
        Me.lblHINBAN.Size = New System.Drawing.Size(142, 26)
        Me.lblHINBAN.TabIndex = 55
        Me.lblHINBAN.Text = "品番*:"
        Me.lblHINBAN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnDeleteRow
        '
        Me.btnDeleteRow.BackColor = System.Drawing.Color.PeachPuff
        Me.btnDeleteRow.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDeleteRow.ForeColor = System.Drawing.Color.OrangeRed
        Me.btnDeleteRow.Location = New System.Drawing.Point(883, 124)
        Me.btnDeleteRow.Name = "btnDeleteRow"
        Me.btnDeleteRow.Size = New System.Drawing.Size(99, 36)
        Me.btnDeleteRow.TabIndex = 58
        Me.btnDeleteRow.TabStop = False
        Me.btnDeleteRow.Text = "行削除"
        Me.btnDeleteRow.UseVisualStyleBackColor = False
        '
        'txtMAKER
        '
        Me.txtMAKER.AcceptsReturn = True
        Me.txtMAKER.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMAKER.HideSelection = False
        Me.txtMAKER.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtMAKER.Location = New System.Drawing.Point(432, 96)
        Me.txtMAKER.MaxLength = 15
        Me.txtMAKER.Name = "txtMAKER"
        Me.txtMAKER.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.半角
        Me.txtMAKER.NnsDecimal = 0
        Me.txtMAKER.NnsDefault = "0"
        Me.txtMAKER.NnsErrValue = False
        Me.txtMAKER.NnsExitCheck = True
        Me.txtMAKER.NnsFormat = ""
        Me.txtMAKER.NnsMaxByte = 9
        Me.txtMAKER.NnsMaxValue = New Decimal(New Integer() {276447231, 23283, 0, 0})
        Me.txtMAKER.NnsMinValue = New Decimal(New Integer() {0, 0, 0, 0})
        Me.txtMAKER.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.Normal
        Me.txtMAKER.NnsMsg = ""
        Me.txtMAKER.NnsNextFocus = True
        Me.txtMAKER.NnsOnlyChar = ""
        Me.txtMAKER.NnsSelAll = True
        Me.txtMAKER.Nnsﾏｲﾅｽ = False
        Me.txtMAKER.Size = New System.Drawing.Size(102, 26)
        Me.txtMAKER.TabIndex = 0
        Me.txtMAKER.Tag = "1"
        Me.txtMAKER.Text = "123456789"
        Me.txtMAKER.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblMAKER
        '
        Me.lblMAKER.BackColor = System.Drawing.Color.Transparent
        Me.lblMAKER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMAKER.Font = New System.Drawing.Font("ＭＳ ゴシック", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMAKER.Location = New System.Drawing.Point(288, 96)
        Me.lblMAKER.Name = "lblMAKER"
        Me.lblMAKER.Size = New System.Drawing.Size(142, 26)
        Me.lblMAKER.TabIndex = 59
        Me.lblMAKER.Text = "ブランド*:"
        Me.lblMAKER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMAKERNM
        '
        Me.lblMAKERNM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblMAKERNM.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMAKERNM.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMAKERNM.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblMAKERNM.Location = New System.Drawing.Point(554, 96)
        Me.lblMAKERNM.Name = "lblMAKERNM"
        Me.lblMAKERNM.Size = New System.Drawing.Size(269, 26)
        Me.lblMAKERNM.TabIndex = 61
        Me.lblMAKERNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMAKERNM.Visible = False
        '
        'cboMAKER
        '
        Me.cboMAKER.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cboMAKER.FormattingEnabled = True
        Me.cboMAKER.Location = New System.Drawing.Point(534, 96)
        Me.cboMAKER.Name = "cboMAKER"
        Me.cboMAKER.Size = New System.Drawing.Size(20, 27)
        Me.cboMAKER.TabIndex = 437
        Me.cboMAKER.TabStop = False
        Me.cboMAKER.Tag = "3"
        Me.cboMAKER.Visible = False
        '
        'lblMemo1
        '
        Me.lblMemo1.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo1.ForeColor = System.Drawing.Color.Blue
        Me.lblMemo1.Location = New System.Drawing.Point(0, 591)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(1012, 21)
        Me.lblMemo1.TabIndex = 438
        Me.lblMemo1.Text = "前受け番号を設定してください。"
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MrsMEISAI
        '
        Me.MrsMEISAI.DefaultCellNoteStyle.BackColor = System.Drawing.Color.LightYellow
        Me.MrsMEISAI.DefaultCellNoteStyle.BackgroundGradientEffect = New GrapeCity.Win.MultiRow.GradientEffect(CType(Nothing, System.Drawing.Color()), GrapeCity.Win.MultiRow.GradientStyle.None, GrapeCity.Win.MultiRow.GradientDirection.Top)
        Me.MrsMEISAI.DefaultCellNoteStyle.BackgroundImageLayout = GrapeCity.Win.MultiRow.MultiRowImageLayout.Stretch
        Me.MrsMEISAI.DefaultCellNoteStyle.BackgroundImageOpacity = 1.0R
        Me.MrsMEISAI.DefaultCellNoteStyle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MrsMEISAI.DefaultCellNoteStyle.ForeColor = System.Drawing.SystemColors.WindowText
        Me.MrsMEISAI.DefaultCellNoteStyle.LineAdjustment = GrapeCity.Win.MultiRow.LineAdjustment.Center
        Me.MrsMEISAI.DefaultCellNoteStyle.LineColor = System.Drawing.Color.Black
        Me.MrsMEISAI.DefaultCellNoteStyle.LineStyle = GrapeCity.Win.MultiRow.CellNoteLineStyle.DashDot
        Me.MrsMEISAI.DefaultCellNoteStyle.LineWidth = 1.0!
        Me.MrsMEISAI.DefaultCellNoteStyle.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.MrsMEISAI.DefaultCellNoteStyle.Padding = New System.Windows.Forms.Padding(0)
        Me.MrsMEISAI.DefaultCellNoteStyle.PatternColor = System.Drawing.SystemColors.WindowText
        Me.MrsMEISAI.DefaultCellNoteStyle.PatternStyle = GrapeCity.Win.MultiRow.MultiRowHatchStyle.None
        Me.MrsMEISAI.DefaultCellNoteStyle.ShowShadow = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.MrsMEISAI.DefaultCellNoteStyle.TextAdjustment = GrapeCity.Win.MultiRow.TextAdjustment.Resizing
        Me.MrsMEISAI.DefaultCellNoteStyle.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.TopLeft
        Me.MrsMEISAI.DefaultCellNoteStyle.TextAngle = 0.0!
        Me.MrsMEISAI.DefaultCellNoteStyle.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Normal
        Me.MrsMEISAI.DefaultCellNoteStyle.TextIndent = 0
        Me.MrsMEISAI.DefaultCellNoteStyle.TextVertical = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.MrsMEISAI.DefaultCellNoteStyle.TriangleSymbolColor = System.Drawing.Color.Red
        Me.MrsMEISAI.DefaultCellNoteStyle.UseCompatibleTextRendering = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        Me.MrsMEISAI.DefaultCellNoteStyle.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        Me.MrsMEISAI.Location = New System.Drawing.Point(0, 160)
        Me.MrsMEISAI.Name = "MrsMEISAI"
        Me.MrsMEISAI.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MrsMEISAI.Size = New System.Drawing.Size(982, 428)
        Me.MrsMEISAI.SplitMode = GrapeCity.Win.MultiRow.SplitMode.None
        Me.MrsMEISAI.TabIndex = 439
        Me.MrsMEISAI.Template = Me.Template_H9712MK1
        Me.MrsMEISAI.Text = "GcMultiRow1"
        Me.MrsMEISAI.ViewMode = GrapeCity.Win.MultiRow.ViewMode.Page
        '
        'JanbookPrintForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.MrsMEISAI)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.cboMAKER)
        Me.Controls.Add(Me.lblMAKERNM)
        Me.Controls.Add(Me.txtMAKER)
        Me.Controls.Add(Me.lblMAKER)
        Me.Controls.Add(Me.btnDeleteRow)
        Me.Controls.Add(Me.txtHINBAN)
        Me.Controls.Add(Me.lblHINBAN)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.CntHP)
        Me.KeyPreview = True
        Me.Name = "JanbookPrintForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "H9712MK JANBOOK印刷"
        CType(Me.MrsMEISAI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CntHP As cntHeadPanel.cntHeadPanel
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Private WithEvents txtHINBAN As NnsTextBox.NnsTextBox
    Friend WithEvents lblHINBAN As System.Windows.Forms.Label
    Friend WithEvents btnDeleteRow As System.Windows.Forms.Button
    Private WithEvents txtMAKER As NnsTextBox.NnsTextBox
    Friend WithEvents lblMAKER As System.Windows.Forms.Label
    Friend WithEvents lblMAKERNM As System.Windows.Forms.Label
    Friend WithEvents cboMAKER As System.Windows.Forms.ComboBox
    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents MrsMEISAI As GrapeCity.Win.MultiRow.GcMultiRow
    Friend WithEvents Template_H9712MK1 As Template_H9712MK
End Class
