<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
<Global.System.ComponentModel.ToolboxItem(true)> _
Partial Public Class Template_H9712MK
    Inherits GrapeCity.Win.MultiRow.Template

    'Template overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Border1 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim Border43 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle1 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border2 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle3 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border116 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle2 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border189 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle4 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border262 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle5 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border3 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle6 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border4 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle7 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border5 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle9 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border252 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle8 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border253 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle11 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border254 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle10 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border341 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle12 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border342 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle13 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border8 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle15 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border7 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle14 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border6 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle16 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border451 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle17 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border9 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle18 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        Dim Border30 As GrapeCity.Win.MultiRow.Border = New GrapeCity.Win.MultiRow.Border()
        Dim CellStyle19 As GrapeCity.Win.MultiRow.CellStyle = New GrapeCity.Win.MultiRow.CellStyle()
        ColumnHeaderSection1 = New GrapeCity.Win.MultiRow.ColumnHeaderSection()
        ColumnHeaderCell1 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell2 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell3 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell4 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell5 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell6 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell7 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell8 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        ColumnHeaderCell9 = New GrapeCity.Win.MultiRow.ColumnHeaderCell()
        HINBAN = New GrapeCity.Win.MultiRow.TextBoxCell()
        SYOHN_NM = New GrapeCity.Win.MultiRow.TextBoxCell()
        COLO_NO = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        COLOR_NM = New GrapeCity.Win.MultiRow.TextBoxCell()
        SSIZE_NM = New GrapeCity.Win.MultiRow.TextBoxCell()
        UKIN = New GrapeCity.Win.MultiRow.NumericUpDownCell()
        SYOHN_CD = New GrapeCity.Win.MultiRow.TextBoxCell()
        TYPE_CD = New GrapeCity.Win.MultiRow.TextBoxCell()
        TYPE_NM = New GrapeCity.Win.MultiRow.TextBoxCell()
        NO = New GrapeCity.Win.MultiRow.RowHeaderCell()
        Border1.Outline = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.Black)
        Row.Border = Border1
        Row.Cells.Add(HINBAN)
        Row.Cells.Add(SYOHN_NM)
        Row.Cells.Add(COLO_NO)
        Row.Cells.Add(COLOR_NM)
        Row.Cells.Add(SSIZE_NM)
        Row.Cells.Add(UKIN)
        Row.Cells.Add(SYOHN_CD)
        Row.Cells.Add(TYPE_CD)
        Row.Cells.Add(TYPE_NM)
        Row.Cells.Add(NO)
        Row.Height = 30
        Row.Width = 1163
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell1)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell2)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell3)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell4)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell5)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell6)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell7)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell8)
        ColumnHeaderSection1.Cells.Add(ColumnHeaderCell9)
        ColumnHeaderSection1.Height = 28
        ColumnHeaderSection1.Name = "ColumnHeaderSection1"
        ColumnHeaderSection1.Width = 1163
        '
        'ColumnHeaderCell1
        '
        ColumnHeaderCell1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell1.Location = New System.Drawing.Point(33, 0)
        ColumnHeaderCell1.Name = "ColumnHeaderCell1"
        ColumnHeaderCell1.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell1.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell1.Size = New System.Drawing.Size(123, 28)
        CellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle1.Border = Border43
        CellStyle1.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle1.ForeColor = System.Drawing.SystemColors.Info
        CellStyle1.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle1.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle1.TextAngle = 0.0!
        CellStyle1.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle1.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle1.TextIndent = 0
        CellStyle1.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell1.Style = CellStyle1
        ColumnHeaderCell1.TabIndex = 0
        ColumnHeaderCell1.Value = "品番"
        '
        'ColumnHeaderCell2
        '
        ColumnHeaderCell2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell2.Location = New System.Drawing.Point(156, 0)
        ColumnHeaderCell2.Name = "ColumnHeaderCell2"
        ColumnHeaderCell2.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell2.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell2.Size = New System.Drawing.Size(370, 28)
        CellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle3.Border = Border116
        CellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle3.ForeColor = System.Drawing.SystemColors.Info
        CellStyle3.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle3.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle3.TextAngle = 0.0!
        CellStyle3.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle3.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle3.TextIndent = 0
        CellStyle3.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell2.Style = CellStyle3
        ColumnHeaderCell2.TabIndex = 0
        ColumnHeaderCell2.Value = "商品名称"
        '
        'ColumnHeaderCell3
        '
        ColumnHeaderCell3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell3.Location = New System.Drawing.Point(526, 0)
        ColumnHeaderCell3.Name = "ColumnHeaderCell3"
        ColumnHeaderCell3.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell3.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell3.Size = New System.Drawing.Size(129, 28)
        CellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle2.Border = Border189
        CellStyle2.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle2.ForeColor = System.Drawing.SystemColors.Info
        CellStyle2.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle2.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle2.TextAngle = 0.0!
        CellStyle2.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle2.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle2.TextIndent = 0
        CellStyle2.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell3.Style = CellStyle2
        ColumnHeaderCell3.TabIndex = 0
        ColumnHeaderCell3.Value = "カラー"
        '
        'ColumnHeaderCell4
        '
        ColumnHeaderCell4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell4.Location = New System.Drawing.Point(655, 0)
        ColumnHeaderCell4.Name = "ColumnHeaderCell4"
        ColumnHeaderCell4.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell4.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell4.Size = New System.Drawing.Size(87, 28)
        CellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle4.Border = Border262
        CellStyle4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle4.ForeColor = System.Drawing.SystemColors.Info
        CellStyle4.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle4.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle4.TextAngle = 0.0!
        CellStyle4.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle4.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle4.TextIndent = 0
        CellStyle4.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell4.Style = CellStyle4
        ColumnHeaderCell4.TabIndex = 0
        ColumnHeaderCell4.Value = "サイズ"
        '
        'ColumnHeaderCell5
        '
        ColumnHeaderCell5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell5.Location = New System.Drawing.Point(742, 0)
        ColumnHeaderCell5.Name = "ColumnHeaderCell5"
        ColumnHeaderCell5.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell5.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell5.Size = New System.Drawing.Size(107, 28)
        CellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle5.Border = Border254
        CellStyle5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle5.ForeColor = System.Drawing.SystemColors.Info
        CellStyle5.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle5.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle5.TextAngle = 0.0!
        CellStyle5.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle5.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle5.TextIndent = 0
        CellStyle5.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell5.Style = CellStyle5
        ColumnHeaderCell5.TabIndex = 0
        ColumnHeaderCell5.Value = "売単価"
        '
        'ColumnHeaderCell6
        '
        ColumnHeaderCell6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell6.Location = New System.Drawing.Point(849, 0)
        ColumnHeaderCell6.Name = "ColumnHeaderCell6"
        ColumnHeaderCell6.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell6.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell6.Size = New System.Drawing.Size(116, 28)
        CellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        CellStyle6.Border = Border341
        CellStyle6.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle6.ForeColor = System.Drawing.SystemColors.Info
        CellStyle6.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle6.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle6.TextAngle = 0.0!
        CellStyle6.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle6.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle6.TextIndent = 0
        CellStyle6.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell6.Style = CellStyle6
        ColumnHeaderCell6.TabIndex = 0
        ColumnHeaderCell6.Value = "商品コード"
        '
        'ColumnHeaderCell7
        '
        ColumnHeaderCell7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell7.Location = New System.Drawing.Point(965, 0)
        ColumnHeaderCell7.Name = "ColumnHeaderCell7"
        ColumnHeaderCell7.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell7.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell7.Size = New System.Drawing.Size(82, 28)
        CellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle7.Border = Border342
        CellStyle7.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle7.ForeColor = System.Drawing.SystemColors.Info
        CellStyle7.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle7.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle7.TextAngle = 0.0!
        CellStyle7.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle7.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle7.TextIndent = 0
        CellStyle7.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell7.Style = CellStyle7
        ColumnHeaderCell7.TabIndex = 0
        ColumnHeaderCell7.Value = "TYPE_CD"
        '
        'ColumnHeaderCell8
        '
        ColumnHeaderCell8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell8.Location = New System.Drawing.Point(1047, 0)
        ColumnHeaderCell8.Name = "ColumnHeaderCell8"
        ColumnHeaderCell8.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell8.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.ContainedCells
        ColumnHeaderCell8.Size = New System.Drawing.Size(116, 28)
        CellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle9.Border = Border252
        CellStyle9.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle9.ForeColor = System.Drawing.SystemColors.Info
        CellStyle9.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle9.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle9.TextAngle = 0.0!
        CellStyle9.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle9.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle9.TextIndent = 0
        CellStyle9.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell8.Style = CellStyle9
        ColumnHeaderCell8.TabIndex = 0
        ColumnHeaderCell8.Value = "TYPE_NM"
        '
        'ColumnHeaderCell9
        '
        ColumnHeaderCell9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ColumnHeaderCell9.HoverDirection = GrapeCity.Win.MultiRow.HoverDirection.None
        ColumnHeaderCell9.Location = New System.Drawing.Point(0, 0)
        ColumnHeaderCell9.Name = "ColumnHeaderCell9"
        ColumnHeaderCell9.ResizeMode = GrapeCity.Win.MultiRow.ResizeMode.None
        ColumnHeaderCell9.SelectionMode = GrapeCity.Win.MultiRow.MultiRowSelectionMode.AllCells
        ColumnHeaderCell9.Size = New System.Drawing.Size(33, 28)
        CellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle8.Border = Border253
        CellStyle8.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle8.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle8.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle8.TextAngle = 0.0!
        CellStyle8.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle8.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle8.TextIndent = 0
        CellStyle8.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        ColumnHeaderCell9.Style = CellStyle8
        ColumnHeaderCell9.TabIndex = 0
        '
        'HINBAN
        '
        HINBAN.Location = New System.Drawing.Point(33, 0)
        HINBAN.Name = "HINBAN"
        HINBAN.ReadOnly = True
        HINBAN.Size = New System.Drawing.Size(123, 30)
        CellStyle11.BackColor = System.Drawing.SystemColors.Window
        Border2.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border2.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border2.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border2.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle11.Border = Border2
        CellStyle11.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle11.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle11.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle11.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle11.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle11.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle11.TextAngle = 0.0!
        CellStyle11.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle11.TextIndent = 0
        CellStyle11.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        HINBAN.Style = CellStyle11
        HINBAN.TabIndex = 0
        HINBAN.Value = "12345679012345"
        '
        'SYOHN_NM
        '
        SYOHN_NM.Location = New System.Drawing.Point(156, 0)
        SYOHN_NM.Name = "SYOHN_NM"
        SYOHN_NM.ReadOnly = True
        SYOHN_NM.Size = New System.Drawing.Size(370, 30)
        CellStyle10.BackColor = System.Drawing.SystemColors.Window
        Border3.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border3.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border3.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border3.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle10.Border = Border3
        CellStyle10.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle10.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle10.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle10.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle10.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle10.TextAngle = 0.0!
        CellStyle10.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle10.TextIndent = 0
        CellStyle10.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        SYOHN_NM.Style = CellStyle10
        SYOHN_NM.TabIndex = 5
        '
        'COLO_NO
        '
        COLO_NO.Location = New System.Drawing.Point(526, 0)
        COLO_NO.Name = "COLO_NO"
        COLO_NO.ReadOnly = True
        COLO_NO.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        COLO_NO.ShowSpinButtonInEditState = False
        COLO_NO.Size = New System.Drawing.Size(42, 30)
        CellStyle12.BackColor = System.Drawing.SystemColors.Window
        Border4.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border4.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border4.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border4.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle12.Border = Border4
        CellStyle12.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle12.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle12.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle12.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        COLO_NO.Style = CellStyle12
        COLO_NO.TabIndex = 6
        '
        'COLOR_NM
        '
        COLOR_NM.Location = New System.Drawing.Point(568, 0)
        COLOR_NM.Name = "COLOR_NM"
        COLOR_NM.ReadOnly = True
        COLOR_NM.Size = New System.Drawing.Size(87, 30)
        CellStyle13.BackColor = System.Drawing.SystemColors.Window
        Border5.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border5.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border5.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border5.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle13.Border = Border5
        CellStyle13.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle13.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle13.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle13.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle13.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle13.TextAngle = 0.0!
        CellStyle13.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle13.TextIndent = 0
        CellStyle13.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        COLOR_NM.Style = CellStyle13
        COLOR_NM.TabIndex = 1
        COLOR_NM.Value = "123456790"
        '
        'SSIZE_NM
        '
        SSIZE_NM.Location = New System.Drawing.Point(655, 0)
        SSIZE_NM.Name = "SSIZE_NM"
        SSIZE_NM.ReadOnly = True
        SSIZE_NM.Size = New System.Drawing.Size(87, 30)
        CellStyle15.BackColor = System.Drawing.SystemColors.Window
        Border7.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border7.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border7.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border7.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle15.Border = Border7
        CellStyle15.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle15.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle15.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle15.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle15.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleLeft
        CellStyle15.TextAngle = 0.0!
        CellStyle15.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle15.TextIndent = 0
        CellStyle15.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        SSIZE_NM.Style = CellStyle15
        SSIZE_NM.TabIndex = 2
        SSIZE_NM.Value = "123456790"
        '
        'UKIN
        '
        UKIN.Location = New System.Drawing.Point(742, 0)
        UKIN.Name = "UKIN"
        UKIN.ReadOnly = True
        UKIN.ShowSpinButton = GrapeCity.Win.MultiRow.CellButtonVisibility.NotShown
        UKIN.ShowSpinButtonInEditState = False
        UKIN.Size = New System.Drawing.Size(107, 30)
        CellStyle14.BackColor = System.Drawing.SystemColors.Window
        Border6.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border6.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border6.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border6.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle14.Border = Border6
        CellStyle14.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle14.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle14.ImeMode = System.Windows.Forms.ImeMode.Disable
        CellStyle14.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle14.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle14.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        UKIN.Style = CellStyle14
        UKIN.TabIndex = 3
        UKIN.Value = 123456789.0R
        '
        'SYOHN_CD
        '
        SYOHN_CD.Location = New System.Drawing.Point(849, 0)
        SYOHN_CD.Name = "SYOHN_CD"
        SYOHN_CD.ReadOnly = True
        SYOHN_CD.Size = New System.Drawing.Size(116, 30)
        CellStyle16.BackColor = System.Drawing.SystemColors.Window
        Border451.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border451.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border451.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border451.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle16.Border = Border451
        CellStyle16.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle16.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle16.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle16.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle16.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle16.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle16.TextAngle = 0.0!
        CellStyle16.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle16.TextIndent = 0
        CellStyle16.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        SYOHN_CD.Style = CellStyle16
        SYOHN_CD.TabIndex = 4
        SYOHN_CD.Value = "1234567890123"
        '
        'TYPE_CD
        '
        TYPE_CD.Enabled = False
        TYPE_CD.Location = New System.Drawing.Point(965, 0)
        TYPE_CD.Name = "TYPE_CD"
        TYPE_CD.Selectable = False
        TYPE_CD.Size = New System.Drawing.Size(82, 30)
        CellStyle17.BackColor = System.Drawing.SystemColors.Window
        Border8.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border8.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border8.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border8.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle17.Border = Border8
        CellStyle17.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle17.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle17.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle17.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle17.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle17.TextAngle = 0.0!
        CellStyle17.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle17.TextIndent = 0
        CellStyle17.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        TYPE_CD.Style = CellStyle17
        TYPE_CD.TabIndex = 7
        TYPE_CD.TabStop = False
        '
        'TYPE_NM
        '
        TYPE_NM.Enabled = False
        TYPE_NM.Location = New System.Drawing.Point(1047, 0)
        TYPE_NM.Name = "TYPE_NM"
        TYPE_NM.Selectable = False
        TYPE_NM.Size = New System.Drawing.Size(116, 30)
        CellStyle18.BackColor = System.Drawing.SystemColors.Window
        Border9.Bottom = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border9.Left = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border9.Right = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        Border9.Top = New GrapeCity.Win.MultiRow.Line(GrapeCity.Win.MultiRow.LineStyle.Thin, System.Drawing.Color.LightGray)
        CellStyle18.Border = Border9
        CellStyle18.DisabledForeColor = System.Drawing.SystemColors.GrayText
        CellStyle18.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        CellStyle18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        CellStyle18.ImeSentenceMode = GrapeCity.Win.MultiRow.ImeSentenceMode.Normal
        CellStyle18.Multiline = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        CellStyle18.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleRight
        CellStyle18.TextAngle = 0.0!
        CellStyle18.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle18.TextIndent = 0
        CellStyle18.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[False]
        TYPE_NM.Style = CellStyle18
        TYPE_NM.TabIndex = 0
        '
        'NO
        '
        NO.Location = New System.Drawing.Point(0, 0)
        NO.Name = "NO"
        NO.ShowIndicator = False
        NO.Size = New System.Drawing.Size(33, 30)
        CellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        CellStyle19.Border = Border30
        CellStyle19.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        CellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        CellStyle19.ImageAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle19.PatternColor = System.Drawing.Color.Transparent
        CellStyle19.PatternStyle = CType(-1, GrapeCity.Win.MultiRow.MultiRowHatchStyle)
        CellStyle19.SelectionBackColor = System.Drawing.Color.Black
        CellStyle19.SelectionForeColor = System.Drawing.Color.Red
        CellStyle19.TextAlign = GrapeCity.Win.MultiRow.MultiRowContentAlignment.MiddleCenter
        CellStyle19.TextAngle = 0.0!
        CellStyle19.TextEffect = GrapeCity.Win.MultiRow.TextEffect.Flat
        CellStyle19.TextImageRelation = GrapeCity.Win.MultiRow.MultiRowTextImageRelation.ImageBeforeText
        CellStyle19.TextIndent = 0
        CellStyle19.WordWrap = GrapeCity.Win.MultiRow.MultiRowTriState.[True]
        NO.Style = CellStyle19
        NO.TabIndex = 0
        '
        'Template_H9712MK
        '
        ColumnHeaders.AddRange(New GrapeCity.Win.MultiRow.ColumnHeaderSection() {ColumnHeaderSection1})
        Height = 58
        Width = 1163

    End Sub
    Friend WithEvents HINBAN As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents SYOHN_NM As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents COLO_NO As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents COLOR_NM As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents SSIZE_NM As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents UKIN As GrapeCity.Win.MultiRow.NumericUpDownCell
    Friend WithEvents SYOHN_CD As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TYPE_CD As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents TYPE_NM As GrapeCity.Win.MultiRow.TextBoxCell
    Friend WithEvents NO As GrapeCity.Win.MultiRow.RowHeaderCell
    Friend WithEvents ColumnHeaderSection1 As GrapeCity.Win.MultiRow.ColumnHeaderSection
    Friend WithEvents ColumnHeaderCell1 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell2 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell3 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell4 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell5 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell6 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell7 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell8 As GrapeCity.Win.MultiRow.ColumnHeaderCell
    Friend WithEvents ColumnHeaderCell9 As GrapeCity.Win.MultiRow.ColumnHeaderCell

End Class
