<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog2
    Inherits System.Windows.Forms.Form

    'Form はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog2))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Gpb_0401 = New System.Windows.Forms.GroupBox()
        Me.Opt_0402 = New System.Windows.Forms.RadioButton()
        Me.Opt_0401 = New System.Windows.Forms.RadioButton()
        Me.Gpb_0402 = New System.Windows.Forms.GroupBox()
        Me.Opt_0404 = New System.Windows.Forms.RadioButton()
        Me.Opt_0403 = New System.Windows.Forms.RadioButton()
        Me.Gpb_0403 = New System.Windows.Forms.GroupBox()
        Me.Txt_0406 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Txt_0405 = New System.Windows.Forms.TextBox()
        Me.Txt_0401 = New System.Windows.Forms.TextBox()
        Me.Lbl_0401 = New System.Windows.Forms.Label()
        Me.Lbl_0402 = New System.Windows.Forms.Label()
        Me.Txt_0402 = New System.Windows.Forms.TextBox()
        Me.Gpb_0404 = New System.Windows.Forms.GroupBox()
        Me.Gpb_0405 = New System.Windows.Forms.GroupBox()
        Me.Txt_0404 = New System.Windows.Forms.TextBox()
        Me.Lbl_0404 = New System.Windows.Forms.Label()
        Me.Lbl_0403 = New System.Windows.Forms.Label()
        Me.Txt_0403 = New System.Windows.Forms.TextBox()
        Me.Gpb_0406 = New System.Windows.Forms.GroupBox()
        Me.GardeNia_GRID1 = New WindowsApplication1.GARDENIA_GRID()
        Me.Gpb_0407 = New System.Windows.Forms.GroupBox()
        Me.GardeNia_GRID2 = New WindowsApplication1.GARDENIA_GRID()
        Me.Gpb_0410 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_0407 = New System.Windows.Forms.TextBox()
        Me.Gpb_0408 = New System.Windows.Forms.GroupBox()
        Me.GardeNia_GRID3 = New WindowsApplication1.GARDENIA_GRID()
        Me.Gpb_0409 = New System.Windows.Forms.GroupBox()
        Me.Txt_0409 = New System.Windows.Forms.TextBox()
        Me.Lbl_0406 = New System.Windows.Forms.Label()
        Me.Lbl_0405 = New System.Windows.Forms.Label()
        Me.Txt_0408 = New System.Windows.Forms.TextBox()
        Me.Pct_0401 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Gpb_0401.SuspendLayout()
        Me.Gpb_0402.SuspendLayout()
        Me.Gpb_0403.SuspendLayout()
        Me.Gpb_0404.SuspendLayout()
        Me.Gpb_0405.SuspendLayout()
        Me.Gpb_0406.SuspendLayout()
        CType(Me.GardeNia_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0407.SuspendLayout()
        CType(Me.GardeNia_GRID2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0410.SuspendLayout()
        Me.Gpb_0408.SuspendLayout()
        CType(Me.GardeNia_GRID3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0409.SuspendLayout()
        CType(Me.Pct_0401, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(613, 535)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 98
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(101, 4)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(89, 26)
        Me.Cancel_Button.TabIndex = 99
        Me.Cancel_Button.Text = "キャンセル"
        '
        'Gpb_0401
        '
        Me.Gpb_0401.Controls.Add(Me.Opt_0402)
        Me.Gpb_0401.Controls.Add(Me.Opt_0401)
        Me.Gpb_0401.Location = New System.Drawing.Point(12, 12)
        Me.Gpb_0401.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0401.Name = "Gpb_0401"
        Me.Gpb_0401.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0401.Size = New System.Drawing.Size(354, 72)
        Me.Gpb_0401.TabIndex = 0
        Me.Gpb_0401.TabStop = False
        Me.Gpb_0401.Text = "背面土の地表面形状"
        '
        'Opt_0402
        '
        Me.Opt_0402.AutoSize = True
        Me.Opt_0402.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0402.Name = "Opt_0402"
        Me.Opt_0402.Size = New System.Drawing.Size(85, 19)
        Me.Opt_0402.TabIndex = 2
        Me.Opt_0402.TabStop = True
        Me.Opt_0402.Text = "任意形状"
        Me.Opt_0402.UseVisualStyleBackColor = True
        '
        'Opt_0401
        '
        Me.Opt_0401.AutoSize = True
        Me.Opt_0401.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0401.Name = "Opt_0401"
        Me.Opt_0401.Size = New System.Drawing.Size(85, 19)
        Me.Opt_0401.TabIndex = 1
        Me.Opt_0401.TabStop = True
        Me.Opt_0401.Text = "直線形状"
        Me.Opt_0401.UseVisualStyleBackColor = True
        '
        'Gpb_0402
        '
        Me.Gpb_0402.Controls.Add(Me.Opt_0404)
        Me.Gpb_0402.Controls.Add(Me.Opt_0403)
        Me.Gpb_0402.Location = New System.Drawing.Point(384, 426)
        Me.Gpb_0402.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0402.Name = "Gpb_0402"
        Me.Gpb_0402.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0402.Size = New System.Drawing.Size(354, 72)
        Me.Gpb_0402.TabIndex = 6
        Me.Gpb_0402.TabStop = False
        Me.Gpb_0402.Text = "盛土形状内の崩壊角"
        '
        'Opt_0404
        '
        Me.Opt_0404.AutoSize = True
        Me.Opt_0404.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0404.Name = "Opt_0404"
        Me.Opt_0404.Size = New System.Drawing.Size(164, 19)
        Me.Opt_0404.TabIndex = 2
        Me.Opt_0404.TabStop = True
        Me.Opt_0404.Text = "90度（直上がり）を使用"
        Me.Opt_0404.UseVisualStyleBackColor = True
        '
        'Opt_0403
        '
        Me.Opt_0403.AutoSize = True
        Me.Opt_0403.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0403.Name = "Opt_0403"
        Me.Opt_0403.Size = New System.Drawing.Size(161, 19)
        Me.Opt_0403.TabIndex = 1
        Me.Opt_0403.TabStop = True
        Me.Opt_0403.Text = "第1層の崩壊角を使用"
        Me.Opt_0403.UseVisualStyleBackColor = True
        '
        'Gpb_0403
        '
        Me.Gpb_0403.Controls.Add(Me.Txt_0406)
        Me.Gpb_0403.Controls.Add(Me.Label1)
        Me.Gpb_0403.Controls.Add(Me.Label91)
        Me.Gpb_0403.Controls.Add(Me.Txt_0405)
        Me.Gpb_0403.Location = New System.Drawing.Point(12, 258)
        Me.Gpb_0403.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0403.Name = "Gpb_0403"
        Me.Gpb_0403.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0403.Size = New System.Drawing.Size(354, 78)
        Me.Gpb_0403.TabIndex = 3
        Me.Gpb_0403.TabStop = False
        Me.Gpb_0403.Text = "傾斜角（度）"
        '
        'Txt_0406
        '
        Me.Txt_0406.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0406.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0406.Name = "Txt_0406"
        Me.Txt_0406.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0406.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 15)
        Me.Label1.TabIndex = 68
        Me.Label1.Text = "海底面傾斜角"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(18, 24)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(97, 15)
        Me.Label91.TabIndex = 67
        Me.Label91.Text = "地表面傾斜角"
        '
        'Txt_0405
        '
        Me.Txt_0405.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0405.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0405.Name = "Txt_0405"
        Me.Txt_0405.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0405.TabIndex = 1
        '
        'Txt_0401
        '
        Me.Txt_0401.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0401.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0401.Name = "Txt_0401"
        Me.Txt_0401.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0401.TabIndex = 1
        '
        'Lbl_0401
        '
        Me.Lbl_0401.Location = New System.Drawing.Point(18, 24)
        Me.Lbl_0401.Name = "Lbl_0401"
        Me.Lbl_0401.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0401.TabIndex = 67
        Me.Lbl_0401.Text = "永続状態"
        '
        'Lbl_0402
        '
        Me.Lbl_0402.Location = New System.Drawing.Point(18, 48)
        Me.Lbl_0402.Name = "Lbl_0402"
        Me.Lbl_0402.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0402.TabIndex = 68
        Me.Lbl_0402.Text = "変動状態"
        '
        'Txt_0402
        '
        Me.Txt_0402.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0402.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0402.Name = "Txt_0402"
        Me.Txt_0402.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0402.TabIndex = 2
        '
        'Gpb_0404
        '
        Me.Gpb_0404.Controls.Add(Me.Txt_0402)
        Me.Gpb_0404.Controls.Add(Me.Lbl_0402)
        Me.Gpb_0404.Controls.Add(Me.Lbl_0401)
        Me.Gpb_0404.Controls.Add(Me.Txt_0401)
        Me.Gpb_0404.Location = New System.Drawing.Point(12, 90)
        Me.Gpb_0404.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0404.Name = "Gpb_0404"
        Me.Gpb_0404.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0404.Size = New System.Drawing.Size(354, 78)
        Me.Gpb_0404.TabIndex = 1
        Me.Gpb_0404.TabStop = False
        Me.Gpb_0404.Text = "地表面の上載荷重（kN/m2）"
        '
        'Gpb_0405
        '
        Me.Gpb_0405.Controls.Add(Me.Txt_0404)
        Me.Gpb_0405.Controls.Add(Me.Lbl_0404)
        Me.Gpb_0405.Controls.Add(Me.Lbl_0403)
        Me.Gpb_0405.Controls.Add(Me.Txt_0403)
        Me.Gpb_0405.Location = New System.Drawing.Point(12, 174)
        Me.Gpb_0405.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0405.Name = "Gpb_0405"
        Me.Gpb_0405.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0405.Size = New System.Drawing.Size(354, 78)
        Me.Gpb_0405.TabIndex = 2
        Me.Gpb_0405.TabStop = False
        Me.Gpb_0405.Text = "海底面の上載荷重（kN/m2）"
        '
        'Txt_0404
        '
        Me.Txt_0404.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0404.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0404.Name = "Txt_0404"
        Me.Txt_0404.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0404.TabIndex = 2
        '
        'Lbl_0404
        '
        Me.Lbl_0404.Location = New System.Drawing.Point(18, 48)
        Me.Lbl_0404.Name = "Lbl_0404"
        Me.Lbl_0404.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0404.TabIndex = 68
        Me.Lbl_0404.Text = "変動状態"
        '
        'Lbl_0403
        '
        Me.Lbl_0403.Location = New System.Drawing.Point(18, 24)
        Me.Lbl_0403.Name = "Lbl_0403"
        Me.Lbl_0403.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0403.TabIndex = 67
        Me.Lbl_0403.Text = "永続状態"
        '
        'Txt_0403
        '
        Me.Txt_0403.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0403.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0403.Name = "Txt_0403"
        Me.Txt_0403.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0403.TabIndex = 1
        '
        'Gpb_0406
        '
        Me.Gpb_0406.Controls.Add(Me.GardeNia_GRID1)
        Me.Gpb_0406.Location = New System.Drawing.Point(384, 90)
        Me.Gpb_0406.Name = "Gpb_0406"
        Me.Gpb_0406.Size = New System.Drawing.Size(354, 192)
        Me.Gpb_0406.TabIndex = 4
        Me.Gpb_0406.TabStop = False
        Me.Gpb_0406.Text = "任意の地表面形状"
        '
        'GardeNia_GRID1
        '
        Me.GardeNia_GRID1.GARDENIA_Cell_Col_Flg = True
        Me.GardeNia_GRID1.GARDENIA_Cell_EditFlg = True
        Me.GardeNia_GRID1.GARDENIA_Cell_MAX_Value = 0.0R
        Me.GardeNia_GRID1.GARDENIA_Cell_MIN_Value = 0.0R
        Me.GardeNia_GRID1.GARDENIA_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.GardeNia_GRID1.GARDENIA_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.GardeNia_GRID1.GARDENIA_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.GardeNia_GRID1.GARDENIA_CellPst_ReadOnlyFlg = False
        Me.GardeNia_GRID1.GARDENIA_EnterFlg = False
        Me.GardeNia_GRID1.GARDENIA_GridName = ""
        Me.GardeNia_GRID1.GARDENIA_Gyo_CFlg = False
        Me.GardeNia_GRID1.GARDENIA_Gyo_Nmax = 0
        Me.GardeNia_GRID1.GARDENIA_HelpMsgCtl = Nothing
        Me.GardeNia_GRID1.GARDENIA_HelpMsgFlag = False
        Me.GardeNia_GRID1.Gardenia_Img_Click_Flg = True
        Me.GardeNia_GRID1.GARDENIA_Img_Enb_Change = 0
        Me.GardeNia_GRID1.GARDENIA_KeyCmdDelFlg = False
        Me.GardeNia_GRID1.GARDENIA_LeaveEv_Flg = 0
        Me.GardeNia_GRID1.GARDENIA_LineMenuFlag = False
        Me.GardeNia_GRID1.GARDENIA_LineNoFlag = False
        Me.GardeNia_GRID1.GARDENIA_ReadOnly_Flg = False
        Me.GardeNia_GRID1.GARDENIA_RowCount = 0
        Me.GardeNia_GRID1.GARDENIA_SelectCellColor_Flg = False
        Me.GardeNia_GRID1.GARDENIA_Txt_Enb_Change = 0
        Me.GardeNia_GRID1.AllowUserToAddRows = False
        Me.GardeNia_GRID1.AllowUserToDeleteRows = False
        Me.GardeNia_GRID1.AllowUserToResizeColumns = False
        Me.GardeNia_GRID1.AllowUserToResizeRows = False
        Me.GardeNia_GRID1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.GardeNia_GRID1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GardeNia_GRID1.DefaultCellStyle = DataGridViewCellStyle2
        Me.GardeNia_GRID1.Location = New System.Drawing.Point(18, 18)
        Me.GardeNia_GRID1.Name = "GardeNia_GRID1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.GardeNia_GRID1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GardeNia_GRID1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.GardeNia_GRID1.RowTemplate.Height = 18
        Me.GardeNia_GRID1.ShowCellToolTips = False
        Me.GardeNia_GRID1.Size = New System.Drawing.Size(240, 162)
        Me.GardeNia_GRID1.TabIndex = 71
        '
        'Gpb_0407
        '
        Me.Gpb_0407.Controls.Add(Me.GardeNia_GRID2)
        Me.Gpb_0407.Location = New System.Drawing.Point(384, 288)
        Me.Gpb_0407.Name = "Gpb_0407"
        Me.Gpb_0407.Size = New System.Drawing.Size(354, 132)
        Me.Gpb_0407.TabIndex = 5
        Me.Gpb_0407.TabStop = False
        Me.Gpb_0407.Text = "盛土層の単位体積重量（kN/m3）"
        '
        'GardeNia_GRID2
        '
        Me.GardeNia_GRID2.GARDENIA_Cell_Col_Flg = True
        Me.GardeNia_GRID2.GARDENIA_Cell_EditFlg = True
        Me.GardeNia_GRID2.GARDENIA_Cell_MAX_Value = 0.0R
        Me.GardeNia_GRID2.GARDENIA_Cell_MIN_Value = 0.0R
        Me.GardeNia_GRID2.GARDENIA_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.GardeNia_GRID2.GARDENIA_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.GardeNia_GRID2.GARDENIA_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.GardeNia_GRID2.GARDENIA_CellPst_ReadOnlyFlg = False
        Me.GardeNia_GRID2.GARDENIA_EnterFlg = False
        Me.GardeNia_GRID2.GARDENIA_GridName = ""
        Me.GardeNia_GRID2.GARDENIA_Gyo_CFlg = False
        Me.GardeNia_GRID2.GARDENIA_Gyo_Nmax = 0
        Me.GardeNia_GRID2.GARDENIA_HelpMsgCtl = Nothing
        Me.GardeNia_GRID2.GARDENIA_HelpMsgFlag = False
        Me.GardeNia_GRID2.Gardenia_Img_Click_Flg = True
        Me.GardeNia_GRID2.GARDENIA_Img_Enb_Change = 0
        Me.GardeNia_GRID2.GARDENIA_KeyCmdDelFlg = False
        Me.GardeNia_GRID2.GARDENIA_LeaveEv_Flg = 0
        Me.GardeNia_GRID2.GARDENIA_LineMenuFlag = False
        Me.GardeNia_GRID2.GARDENIA_LineNoFlag = False
        Me.GardeNia_GRID2.GARDENIA_ReadOnly_Flg = False
        Me.GardeNia_GRID2.GARDENIA_RowCount = 0
        Me.GardeNia_GRID2.GARDENIA_SelectCellColor_Flg = False
        Me.GardeNia_GRID2.GARDENIA_Txt_Enb_Change = 0
        Me.GardeNia_GRID2.AllowUserToAddRows = False
        Me.GardeNia_GRID2.AllowUserToDeleteRows = False
        Me.GardeNia_GRID2.AllowUserToResizeColumns = False
        Me.GardeNia_GRID2.AllowUserToResizeRows = False
        Me.GardeNia_GRID2.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.GardeNia_GRID2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GardeNia_GRID2.DefaultCellStyle = DataGridViewCellStyle6
        Me.GardeNia_GRID2.Location = New System.Drawing.Point(18, 18)
        Me.GardeNia_GRID2.Name = "GardeNia_GRID2"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID2.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.GardeNia_GRID2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GardeNia_GRID2.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.GardeNia_GRID2.RowTemplate.Height = 18
        Me.GardeNia_GRID2.ShowCellToolTips = False
        Me.GardeNia_GRID2.Size = New System.Drawing.Size(240, 90)
        Me.GardeNia_GRID2.TabIndex = 71
        '
        'Gpb_0410
        '
        Me.Gpb_0410.Controls.Add(Me.Label6)
        Me.Gpb_0410.Controls.Add(Me.Txt_0407)
        Me.Gpb_0410.Location = New System.Drawing.Point(384, 504)
        Me.Gpb_0410.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0410.Name = "Gpb_0410"
        Me.Gpb_0410.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0410.Size = New System.Drawing.Size(354, 54)
        Me.Gpb_0410.TabIndex = 7
        Me.Gpb_0410.TabStop = False
        Me.Gpb_0410.Text = "傾斜角（度）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 15)
        Me.Label6.TabIndex = 68
        Me.Label6.Text = "海底面傾斜角"
        '
        'Txt_0407
        '
        Me.Txt_0407.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0407.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0407.Name = "Txt_0407"
        Me.Txt_0407.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0407.TabIndex = 1
        '
        'Gpb_0408
        '
        Me.Gpb_0408.Controls.Add(Me.GardeNia_GRID3)
        Me.Gpb_0408.Location = New System.Drawing.Point(744, 240)
        Me.Gpb_0408.Name = "Gpb_0408"
        Me.Gpb_0408.Size = New System.Drawing.Size(420, 180)
        Me.Gpb_0408.TabIndex = 8
        Me.Gpb_0408.TabStop = False
        Me.Gpb_0408.Text = "地表面の上載荷重（kN/m2）"
        '
        'GardeNia_GRID3
        '
        Me.GardeNia_GRID3.GARDENIA_Cell_Col_Flg = True
        Me.GardeNia_GRID3.GARDENIA_Cell_EditFlg = True
        Me.GardeNia_GRID3.GARDENIA_Cell_MAX_Value = 0.0R
        Me.GardeNia_GRID3.GARDENIA_Cell_MIN_Value = 0.0R
        Me.GardeNia_GRID3.GARDENIA_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.GardeNia_GRID3.GARDENIA_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.GardeNia_GRID3.GARDENIA_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.GardeNia_GRID3.GARDENIA_CellPst_ReadOnlyFlg = False
        Me.GardeNia_GRID3.GARDENIA_EnterFlg = False
        Me.GardeNia_GRID3.GARDENIA_GridName = ""
        Me.GardeNia_GRID3.GARDENIA_Gyo_CFlg = False
        Me.GardeNia_GRID3.GARDENIA_Gyo_Nmax = 0
        Me.GardeNia_GRID3.GARDENIA_HelpMsgCtl = Nothing
        Me.GardeNia_GRID3.GARDENIA_HelpMsgFlag = False
        Me.GardeNia_GRID3.Gardenia_Img_Click_Flg = True
        Me.GardeNia_GRID3.GARDENIA_Img_Enb_Change = 0
        Me.GardeNia_GRID3.GARDENIA_KeyCmdDelFlg = False
        Me.GardeNia_GRID3.GARDENIA_LeaveEv_Flg = 0
        Me.GardeNia_GRID3.GARDENIA_LineMenuFlag = False
        Me.GardeNia_GRID3.GARDENIA_LineNoFlag = False
        Me.GardeNia_GRID3.GARDENIA_ReadOnly_Flg = False
        Me.GardeNia_GRID3.GARDENIA_RowCount = 0
        Me.GardeNia_GRID3.GARDENIA_SelectCellColor_Flg = False
        Me.GardeNia_GRID3.GARDENIA_Txt_Enb_Change = 0
        Me.GardeNia_GRID3.AllowUserToAddRows = False
        Me.GardeNia_GRID3.AllowUserToDeleteRows = False
        Me.GardeNia_GRID3.AllowUserToResizeColumns = False
        Me.GardeNia_GRID3.AllowUserToResizeRows = False
        Me.GardeNia_GRID3.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.GardeNia_GRID3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.GardeNia_GRID3.DefaultCellStyle = DataGridViewCellStyle10
        Me.GardeNia_GRID3.Location = New System.Drawing.Point(18, 18)
        Me.GardeNia_GRID3.Name = "GardeNia_GRID3"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GardeNia_GRID3.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.GardeNia_GRID3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GardeNia_GRID3.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.GardeNia_GRID3.RowTemplate.Height = 18
        Me.GardeNia_GRID3.ShowCellToolTips = False
        Me.GardeNia_GRID3.Size = New System.Drawing.Size(240, 90)
        Me.GardeNia_GRID3.TabIndex = 71
        '
        'Gpb_0409
        '
        Me.Gpb_0409.Controls.Add(Me.Txt_0409)
        Me.Gpb_0409.Controls.Add(Me.Lbl_0406)
        Me.Gpb_0409.Controls.Add(Me.Lbl_0405)
        Me.Gpb_0409.Controls.Add(Me.Txt_0408)
        Me.Gpb_0409.Location = New System.Drawing.Point(744, 426)
        Me.Gpb_0409.Margin = New System.Windows.Forms.Padding(4)
        Me.Gpb_0409.Name = "Gpb_0409"
        Me.Gpb_0409.Padding = New System.Windows.Forms.Padding(4)
        Me.Gpb_0409.Size = New System.Drawing.Size(354, 78)
        Me.Gpb_0409.TabIndex = 9
        Me.Gpb_0409.TabStop = False
        Me.Gpb_0409.Text = "海底面の上載荷重（kN/m2）"
        '
        'Txt_0409
        '
        Me.Txt_0409.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0409.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0409.Name = "Txt_0409"
        Me.Txt_0409.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0409.TabIndex = 69
        Me.Txt_0409.Text = "2"
        '
        'Lbl_0406
        '
        Me.Lbl_0406.Location = New System.Drawing.Point(18, 48)
        Me.Lbl_0406.Name = "Lbl_0406"
        Me.Lbl_0406.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0406.TabIndex = 68
        Me.Lbl_0406.Text = "変動状態"
        '
        'Lbl_0405
        '
        Me.Lbl_0405.Location = New System.Drawing.Point(18, 24)
        Me.Lbl_0405.Name = "Lbl_0405"
        Me.Lbl_0405.Size = New System.Drawing.Size(67, 15)
        Me.Lbl_0405.TabIndex = 67
        Me.Lbl_0405.Text = "永続状態"
        '
        'Txt_0408
        '
        Me.Txt_0408.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0408.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0408.Name = "Txt_0408"
        Me.Txt_0408.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0408.TabIndex = 66
        Me.Txt_0408.Text = "1"
        '
        'Pct_0401
        '
        Me.Pct_0401.BackColor = System.Drawing.Color.Black
        Me.Pct_0401.Image = CType(resources.GetObject("Pct_0401.Image"), System.Drawing.Image)
        Me.Pct_0401.Location = New System.Drawing.Point(12, 348)
        Me.Pct_0401.Name = "Pct_0401"
        Me.Pct_0401.Size = New System.Drawing.Size(354, 216)
        Me.Pct_0401.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pct_0401.TabIndex = 77
        Me.Pct_0401.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(384, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(354, 216)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 78
        Me.PictureBox1.TabStop = False
        '
        'Dialog2
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(824, 582)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Pct_0401)
        Me.Controls.Add(Me.Gpb_0409)
        Me.Controls.Add(Me.Gpb_0408)
        Me.Controls.Add(Me.Gpb_0410)
        Me.Controls.Add(Me.Gpb_0407)
        Me.Controls.Add(Me.Gpb_0406)
        Me.Controls.Add(Me.Gpb_0405)
        Me.Controls.Add(Me.Gpb_0404)
        Me.Controls.Add(Me.Gpb_0403)
        Me.Controls.Add(Me.Gpb_0402)
        Me.Controls.Add(Me.Gpb_0401)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "地表面条件"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Gpb_0401.ResumeLayout(False)
        Me.Gpb_0401.PerformLayout()
        Me.Gpb_0402.ResumeLayout(False)
        Me.Gpb_0402.PerformLayout()
        Me.Gpb_0403.ResumeLayout(False)
        Me.Gpb_0403.PerformLayout()
        Me.Gpb_0404.ResumeLayout(False)
        Me.Gpb_0404.PerformLayout()
        Me.Gpb_0405.ResumeLayout(False)
        Me.Gpb_0405.PerformLayout()
        Me.Gpb_0406.ResumeLayout(False)
        CType(Me.GardeNia_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0407.ResumeLayout(False)
        CType(Me.GardeNia_GRID2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0410.ResumeLayout(False)
        Me.Gpb_0410.PerformLayout()
        Me.Gpb_0408.ResumeLayout(False)
        CType(Me.GardeNia_GRID3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0409.ResumeLayout(False)
        Me.Gpb_0409.PerformLayout()
        CType(Me.Pct_0401, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Gpb_0401 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_0401 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0402 As System.Windows.Forms.RadioButton
    Friend WithEvents Gpb_0402 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_0404 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0403 As System.Windows.Forms.RadioButton
    Friend WithEvents Gpb_0403 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0406 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Txt_0405 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0401 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_0401 As System.Windows.Forms.Label
    Friend WithEvents Lbl_0402 As System.Windows.Forms.Label
    Friend WithEvents Txt_0402 As System.Windows.Forms.TextBox
    Friend WithEvents Gpb_0404 As System.Windows.Forms.GroupBox
    Friend WithEvents Gpb_0405 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0404 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_0404 As System.Windows.Forms.Label
    Friend WithEvents Lbl_0403 As System.Windows.Forms.Label
    Friend WithEvents Txt_0403 As System.Windows.Forms.TextBox
    Friend WithEvents GardeNia_GRID1 As WindowsApplication1.GARDENIA_GRID
    Friend WithEvents Gpb_0406 As System.Windows.Forms.GroupBox
    Friend WithEvents Gpb_0407 As System.Windows.Forms.GroupBox
    Friend WithEvents GardeNia_GRID2 As WindowsApplication1.GARDENIA_GRID
    Friend WithEvents Gpb_0410 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt_0407 As System.Windows.Forms.TextBox
    Friend WithEvents Gpb_0408 As System.Windows.Forms.GroupBox
    Friend WithEvents GardeNia_GRID3 As WindowsApplication1.GARDENIA_GRID
    Friend WithEvents Gpb_0409 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0409 As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_0406 As System.Windows.Forms.Label
    Friend WithEvents Lbl_0405 As System.Windows.Forms.Label
    Friend WithEvents Txt_0408 As System.Windows.Forms.TextBox
    Friend WithEvents Pct_0401 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
