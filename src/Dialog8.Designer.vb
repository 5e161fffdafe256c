<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog8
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dialog8))
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Txt_0304 = New System.Windows.Forms.TextBox()
        Me.Txt_0303 = New System.Windows.Forms.TextBox()
        Me.Txt_0302 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_0301 = New System.Windows.Forms.TextBox()
        Me.Pic_0301 = New System.Windows.Forms.PictureBox()
        Me.Pic_0302 = New System.Windows.Forms.PictureBox()
        Me.Gpb_0801 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Txt_0309 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Txt_0308 = New System.Windows.Forms.TextBox()
        Me.Txt_0307 = New System.Windows.Forms.TextBox()
        Me.Txt_0306 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Txt_0305 = New System.Windows.Forms.TextBox()
        Me.AeC_GRID1 = New WindowsApplication1.AEC_GRID()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_0302, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Gpb_0801.SuspendLayout()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(458, 488)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(4, 4)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(89, 26)
        Me.OK_Button.TabIndex = 0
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
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Txt_0304)
        Me.GroupBox1.Controls.Add(Me.Txt_0303)
        Me.GroupBox1.Controls.Add(Me.Txt_0302)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Txt_0301)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(336, 126)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "改良体の諸元"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(138, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 15)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "陸側 Dh2"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(138, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 15)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "海側 Dh1"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(138, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 15)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "B"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(138, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 15)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "X座標"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(124, 30)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "改良体の下限標高" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "（m）"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_0304
        '
        Me.Txt_0304.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0304.Location = New System.Drawing.Point(228, 90)
        Me.Txt_0304.Name = "Txt_0304"
        Me.Txt_0304.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0304.TabIndex = 4
        '
        'Txt_0303
        '
        Me.Txt_0303.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0303.Location = New System.Drawing.Point(228, 66)
        Me.Txt_0303.Name = "Txt_0303"
        Me.Txt_0303.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0303.TabIndex = 3
        '
        'Txt_0302
        '
        Me.Txt_0302.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0302.Location = New System.Drawing.Point(228, 42)
        Me.Txt_0302.Name = "Txt_0302"
        Me.Txt_0302.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0302.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 15)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "改良幅（m）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(82, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "配置基準点"
        '
        'Txt_0301
        '
        Me.Txt_0301.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0301.Location = New System.Drawing.Point(228, 18)
        Me.Txt_0301.Name = "Txt_0301"
        Me.Txt_0301.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0301.TabIndex = 1
        '
        'Pic_0301
        '
        Me.Pic_0301.BackColor = System.Drawing.Color.Black
        Me.Pic_0301.Cursor = System.Windows.Forms.Cursors.Default
        Me.Pic_0301.Image = CType(resources.GetObject("Pic_0301.Image"), System.Drawing.Image)
        Me.Pic_0301.Location = New System.Drawing.Point(378, 18)
        Me.Pic_0301.Name = "Pic_0301"
        Me.Pic_0301.Size = New System.Drawing.Size(264, 276)
        Me.Pic_0301.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pic_0301.TabIndex = 76
        Me.Pic_0301.TabStop = False
        '
        'Pic_0302
        '
        Me.Pic_0302.BackColor = System.Drawing.Color.Black
        Me.Pic_0302.Image = CType(resources.GetObject("Pic_0302.Image"), System.Drawing.Image)
        Me.Pic_0302.Location = New System.Drawing.Point(378, 18)
        Me.Pic_0302.Name = "Pic_0302"
        Me.Pic_0302.Size = New System.Drawing.Size(264, 276)
        Me.Pic_0302.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pic_0302.TabIndex = 77
        Me.Pic_0302.TabStop = False
        '
        'Gpb_0801
        '
        Me.Gpb_0801.Controls.Add(Me.Label12)
        Me.Gpb_0801.Controls.Add(Me.Txt_0309)
        Me.Gpb_0801.Controls.Add(Me.Label8)
        Me.Gpb_0801.Controls.Add(Me.Label9)
        Me.Gpb_0801.Controls.Add(Me.Label10)
        Me.Gpb_0801.Controls.Add(Me.Label11)
        Me.Gpb_0801.Controls.Add(Me.Txt_0308)
        Me.Gpb_0801.Controls.Add(Me.Txt_0307)
        Me.Gpb_0801.Controls.Add(Me.Txt_0306)
        Me.Gpb_0801.Controls.Add(Me.Label13)
        Me.Gpb_0801.Controls.Add(Me.Label14)
        Me.Gpb_0801.Controls.Add(Me.Txt_0305)
        Me.Gpb_0801.Location = New System.Drawing.Point(12, 144)
        Me.Gpb_0801.Name = "Gpb_0801"
        Me.Gpb_0801.Size = New System.Drawing.Size(336, 150)
        Me.Gpb_0801.TabIndex = 1
        Me.Gpb_0801.TabStop = False
        Me.Gpb_0801.Text = "壁式改良体の形状（m）"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(138, 120)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(82, 15)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Bl2"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_0309
        '
        Me.Txt_0309.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0309.Location = New System.Drawing.Point(228, 114)
        Me.Txt_0309.Name = "Txt_0309"
        Me.Txt_0309.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0309.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(138, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(82, 15)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Bl1"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(138, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Ll "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(138, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 15)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "Ds"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(138, 24)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 15)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "Ls"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txt_0308
        '
        Me.Txt_0308.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0308.Location = New System.Drawing.Point(228, 90)
        Me.Txt_0308.Name = "Txt_0308"
        Me.Txt_0308.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0308.TabIndex = 8
        '
        'Txt_0307
        '
        Me.Txt_0307.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0307.Location = New System.Drawing.Point(228, 66)
        Me.Txt_0307.Name = "Txt_0307"
        Me.Txt_0307.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0307.TabIndex = 7
        '
        'Txt_0306
        '
        Me.Txt_0306.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0306.Location = New System.Drawing.Point(228, 42)
        Me.Txt_0306.Name = "Txt_0306"
        Me.Txt_0306.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0306.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 72)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(37, 15)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "長壁"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(18, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 15)
        Me.Label14.TabIndex = 14
        Me.Label14.Text = "短壁"
        '
        'Txt_0305
        '
        Me.Txt_0305.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0305.Location = New System.Drawing.Point(228, 18)
        Me.Txt_0305.Name = "Txt_0305"
        Me.Txt_0305.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0305.TabIndex = 5
        '
        'AeC_GRID1
        '
        Me.AeC_GRID1.AEC_Cell_Col_Flg = True
        Me.AeC_GRID1.AEC_Cell_EditFlg = True
        Me.AeC_GRID1.AEC_Cell_MAX_Value = 0
        Me.AeC_GRID1.AEC_Cell_MIN_Value = 0
        Me.AeC_GRID1.AEC_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.AeC_GRID1.AEC_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.AeC_GRID1.AEC_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.AeC_GRID1.AEC_CellPst_ReadOnlyFlg = False
        Me.AeC_GRID1.AEC_EnterFlg = False
        Me.AeC_GRID1.AEC_GridName = ""
        Me.AeC_GRID1.AEC_Gyo_CFlg = False
        Me.AeC_GRID1.AEC_Gyo_Nmax = 0
        Me.AeC_GRID1.AEC_HelpMsgCtl = Nothing
        Me.AeC_GRID1.AEC_HelpMsgFlag = False
        Me.AeC_GRID1.Aec_Img_Click_Flg = True
        Me.AeC_GRID1.AEC_Img_Enb_Change = 0
        Me.AeC_GRID1.AEC_KeyCmdDelFlg = False
        Me.AeC_GRID1.AEC_LeaveEv_Flg = 0
        Me.AeC_GRID1.AEC_LineMenuFlag = False
        Me.AeC_GRID1.AEC_LineNoFlag = False
        Me.AeC_GRID1.AEC_ReadOnly_Flg = False
        Me.AeC_GRID1.AEC_RowCount = 0
        Me.AeC_GRID1.AEC_SelectCellColor_Flg = False
        Me.AeC_GRID1.AEC_Txt_Enb_Change = 0
        Me.AeC_GRID1.AllowUserToAddRows = False
        Me.AeC_GRID1.AllowUserToDeleteRows = False
        Me.AeC_GRID1.AllowUserToResizeColumns = False
        Me.AeC_GRID1.AllowUserToResizeRows = False
        Me.AeC_GRID1.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.AeC_GRID1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.Navy
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.White
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.AeC_GRID1.DefaultCellStyle = DataGridViewCellStyle6
        Me.AeC_GRID1.Location = New System.Drawing.Point(12, 306)
        Me.AeC_GRID1.Margin = New System.Windows.Forms.Padding(4)
        Me.AeC_GRID1.Name = "AeC_GRID1"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.AeC_GRID1.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.AeC_GRID1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.AeC_GRID1.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.AeC_GRID1.RowTemplate.Height = 18
        Me.AeC_GRID1.ShowCellToolTips = False
        Me.AeC_GRID1.Size = New System.Drawing.Size(447, 168)
        Me.AeC_GRID1.TabIndex = 2
        '
        'Dialog8
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(668, 535)
        Me.Controls.Add(Me.Gpb_0801)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.AeC_GRID1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Pic_0301)
        Me.Controls.Add(Me.Pic_0302)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog8"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "改良体の土層諸元"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Pic_0301, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_0302, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Gpb_0801.ResumeLayout(False)
        Me.Gpb_0801.PerformLayout()
        CType(Me.AeC_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents AeC_GRID1 As WindowsApplication1.AEC_GRID
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Txt_0301 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Txt_0304 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0303 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0302 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Pic_0301 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic_0302 As System.Windows.Forms.PictureBox
    Friend WithEvents Gpb_0801 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Txt_0309 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_0308 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0307 As System.Windows.Forms.TextBox
    Friend WithEvents Txt_0306 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Txt_0305 As System.Windows.Forms.TextBox
End Class
