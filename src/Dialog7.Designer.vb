<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog7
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Opt_0602 = New System.Windows.Forms.RadioButton()
        Me.Opt_0601 = New System.Windows.Forms.RadioButton()
        Me.Txt_0601 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Chk_0602 = New System.Windows.Forms.CheckBox()
        Me.Chk_0601 = New System.Windows.Forms.CheckBox()
        Me.GardeNia_GRID1 = New WindowsApplication1.GARDENIA_GRID()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GardeNia_GRID1, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(629, 318)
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
        Me.GroupBox1.Controls.Add(Me.Opt_0602)
        Me.GroupBox1.Controls.Add(Me.Opt_0601)
        Me.GroupBox1.Controls.Add(Me.Txt_0601)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 270)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(342, 78)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "主働土圧を計算する際の海底面"
        '
        'Opt_0602
        '
        Me.Opt_0602.AutoSize = True
        Me.Opt_0602.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0602.Name = "Opt_0602"
        Me.Opt_0602.Size = New System.Drawing.Size(217, 19)
        Me.Opt_0602.TabIndex = 1
        Me.Opt_0602.TabStop = True
        Me.Opt_0602.Text = "入力値　　　　　　　　　標高（m）"
        Me.Opt_0602.UseVisualStyleBackColor = True
        '
        'Opt_0601
        '
        Me.Opt_0601.AutoSize = True
        Me.Opt_0601.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0601.Name = "Opt_0601"
        Me.Opt_0601.Size = New System.Drawing.Size(157, 19)
        Me.Opt_0601.TabIndex = 0
        Me.Opt_0601.TabStop = True
        Me.Opt_0601.Text = "海側土層の上限標高"
        Me.Opt_0601.UseVisualStyleBackColor = True
        '
        'Txt_0601
        '
        Me.Txt_0601.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0601.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0601.Name = "Txt_0601"
        Me.Txt_0601.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0601.TabIndex = 2
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Chk_0602)
        Me.GroupBox2.Controls.Add(Me.Chk_0601)
        Me.GroupBox2.Location = New System.Drawing.Point(378, 270)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 78)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "改良土の鉛直土圧について"
        '
        'Chk_0602
        '
        Me.Chk_0602.AutoSize = True
        Me.Chk_0602.Location = New System.Drawing.Point(18, 42)
        Me.Chk_0602.Name = "Chk_0602"
        Me.Chk_0602.Size = New System.Drawing.Size(166, 19)
        Me.Chk_0602.TabIndex = 1
        Me.Chk_0602.Text = "側面付着力を考慮する"
        Me.Chk_0602.UseVisualStyleBackColor = True
        '
        'Chk_0601
        '
        Me.Chk_0601.AutoSize = True
        Me.Chk_0601.Location = New System.Drawing.Point(18, 18)
        Me.Chk_0601.Name = "Chk_0601"
        Me.Chk_0601.Size = New System.Drawing.Size(151, 19)
        Me.Chk_0601.TabIndex = 0
        Me.Chk_0601.Text = "鉛直土圧を考慮する"
        Me.Chk_0601.UseVisualStyleBackColor = True
        '
        'GardeNia_GRID1
        '
        Me.GardeNia_GRID1.GARDENIA_Cell_Col_Flg = True
        Me.GardeNia_GRID1.GARDENIA_Cell_EditFlg = True
        Me.GardeNia_GRID1.GARDENIA_Cell_MAX_Value = 0R
        Me.GardeNia_GRID1.GARDENIA_Cell_MIN_Value = 0R
        Me.GardeNia_GRID1.GARDENIA_CellBackColorNotEdit = System.Drawing.Color.LightGray
        Me.GardeNia_GRID1.GARDENIA_CellColorCheckOn = System.Drawing.Color.LightGreen
        Me.GardeNia_GRID1.GARDENIA_CellForeColorNotEdit = System.Drawing.Color.Black
        Me.GardeNia_GRID1.GARDENIA_CellPst_ReadOnlyFlg = False
        Me.GardeNia_GRID1.GARDENIA_EnterFlg = False
        Me.GardeNia_GRID1.GARDENIA_GridName = ""
        Me.GardeNia_GRID1.GARDENIA_Gyo_CFlg = False
        Me.GardeNia_GRID1.GARDENIA_Gyo_Nmax = CType(0, Short)
        Me.GardeNia_GRID1.GARDENIA_HelpMsgCtl = Nothing
        Me.GardeNia_GRID1.GARDENIA_HelpMsgFlag = False
        Me.GardeNia_GRID1.Gardenia_Img_Click_Flg = True
        Me.GardeNia_GRID1.GARDENIA_Img_Enb_Change = CType(0, Short)
        Me.GardeNia_GRID1.GARDENIA_KeyCmdDelFlg = False
        Me.GardeNia_GRID1.GARDENIA_LeaveEv_Flg = CType(0, Short)
        Me.GardeNia_GRID1.GARDENIA_LineMenuFlag = False
        Me.GardeNia_GRID1.GARDENIA_LineNoFlag = False
        Me.GardeNia_GRID1.GARDENIA_ReadOnly_Flg = False
        Me.GardeNia_GRID1.GARDENIA_RowCount = CType(0, Short)
        Me.GardeNia_GRID1.GARDENIA_SelectCellColor_Flg = False
        Me.GardeNia_GRID1.GARDENIA_Txt_Enb_Change = CType(0, Short)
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
        Me.GardeNia_GRID1.Margin = New System.Windows.Forms.Padding(4)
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
        Me.GardeNia_GRID1.Size = New System.Drawing.Size(447, 236)
        Me.GardeNia_GRID1.TabIndex = 0
        '
        'Dialog7
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(840, 366)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GardeNia_GRID1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog7"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "陸側土層の詳細設定"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GardeNia_GRID1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents GardeNia_GRID1 As GARDENIA_GRID
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Txt_0601 As TextBox
    Friend WithEvents Opt_0602 As RadioButton
    Friend WithEvents Opt_0601 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Chk_0601 As CheckBox
    Friend WithEvents Chk_0602 As CheckBox
End Class
