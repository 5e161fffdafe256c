<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog1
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Opt_0502 = New System.Windows.Forms.RadioButton()
        Me.Opt_0501 = New System.Windows.Forms.RadioButton()
        Me.Gpb_0501 = New System.Windows.Forms.GroupBox()
        Me.Cmb_0501 = New System.Windows.Forms.ComboBox()
        Me.Gpb_0503 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_0506 = New System.Windows.Forms.Button()
        Me.Btn_0505 = New System.Windows.Forms.Button()
        Me.Btn_0504 = New System.Windows.Forms.Button()
        Me.Txt_0509 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Txt_0508 = New System.Windows.Forms.TextBox()
        Me.Txt_0507 = New System.Windows.Forms.TextBox()
        Me.Txt_0506 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Lbl_0504 = New System.Windows.Forms.Label()
        Me.Lbl_0505 = New System.Windows.Forms.Label()
        Me.Lbl_0506 = New System.Windows.Forms.Label()
        Me.Txt_0502 = New System.Windows.Forms.TextBox()
        Me.Gpb_0502 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Btn_0503 = New System.Windows.Forms.Button()
        Me.Btn_0502 = New System.Windows.Forms.Button()
        Me.Btn_0501 = New System.Windows.Forms.Button()
        Me.Txt_0505 = New System.Windows.Forms.TextBox()
        Me.Txt_0504 = New System.Windows.Forms.TextBox()
        Me.Txt_0503 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lbl_0501 = New System.Windows.Forms.Label()
        Me.Lbl_0502 = New System.Windows.Forms.Label()
        Me.Lbl_0503 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.Txt_0501 = New System.Windows.Forms.TextBox()
        Me.Gpb_0504 = New System.Windows.Forms.GroupBox()
        Me.Opt_0504 = New System.Windows.Forms.RadioButton()
        Me.Opt_0503 = New System.Windows.Forms.RadioButton()
        Me.Txt_0510 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Gpb_0505 = New System.Windows.Forms.GroupBox()
        Me.Txt_0512 = New System.Windows.Forms.TextBox()
        Me.Txt_0513 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Txt_0511 = New System.Windows.Forms.TextBox()
        Me.Gpb_0506 = New System.Windows.Forms.GroupBox()
        Me.Chk_0501 = New System.Windows.Forms.CheckBox()
        Me.Opt_0506 = New System.Windows.Forms.RadioButton()
        Me.Opt_0505 = New System.Windows.Forms.RadioButton()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Txt_0514 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Gpb_0501.SuspendLayout()
        Me.Gpb_0503.SuspendLayout()
        Me.Gpb_0502.SuspendLayout()
        Me.Gpb_0504.SuspendLayout()
        Me.Gpb_0505.SuspendLayout()
        Me.Gpb_0506.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(572, 527)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 5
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
        Me.GroupBox1.Controls.Add(Me.Opt_0502)
        Me.GroupBox1.Controls.Add(Me.Opt_0501)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(354, 72)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "支持層タイプ"
        '
        'Opt_0502
        '
        Me.Opt_0502.AutoSize = True
        Me.Opt_0502.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0502.Name = "Opt_0502"
        Me.Opt_0502.Size = New System.Drawing.Size(157, 19)
        Me.Opt_0502.TabIndex = 1
        Me.Opt_0502.TabStop = True
        Me.Opt_0502.Text = "粘性土地盤（浮き型）"
        Me.Opt_0502.UseVisualStyleBackColor = True
        '
        'Opt_0501
        '
        Me.Opt_0501.AutoSize = True
        Me.Opt_0501.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0501.Name = "Opt_0501"
        Me.Opt_0501.Size = New System.Drawing.Size(161, 19)
        Me.Opt_0501.TabIndex = 0
        Me.Opt_0501.TabStop = True
        Me.Opt_0501.Text = "砂質土地盤（着底型）"
        Me.Opt_0501.UseVisualStyleBackColor = True
        '
        'Gpb_0501
        '
        Me.Gpb_0501.Controls.Add(Me.Cmb_0501)
        Me.Gpb_0501.Controls.Add(Me.Gpb_0503)
        Me.Gpb_0501.Controls.Add(Me.Txt_0502)
        Me.Gpb_0501.Controls.Add(Me.Gpb_0502)
        Me.Gpb_0501.Controls.Add(Me.Label2)
        Me.Gpb_0501.Controls.Add(Me.Label1)
        Me.Gpb_0501.Controls.Add(Me.Label91)
        Me.Gpb_0501.Controls.Add(Me.Txt_0501)
        Me.Gpb_0501.Location = New System.Drawing.Point(12, 90)
        Me.Gpb_0501.Name = "Gpb_0501"
        Me.Gpb_0501.Size = New System.Drawing.Size(354, 342)
        Me.Gpb_0501.TabIndex = 1
        Me.Gpb_0501.TabStop = False
        Me.Gpb_0501.Text = "砂質土地盤"
        '
        'Cmb_0501
        '
        Me.Cmb_0501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Cmb_0501.FormattingEnabled = True
        Me.Cmb_0501.Items.AddRange(New Object() {"φ=(√12N)+15°", "φ=(√12N)+20°", "φ=(√12N)+25°", "φ=(√20N)+15°", "φ=(√15N)+15°", "入力値を使用"})
        Me.Cmb_0501.Location = New System.Drawing.Point(144, 66)
        Me.Cmb_0501.Name = "Cmb_0501"
        Me.Cmb_0501.Size = New System.Drawing.Size(180, 23)
        Me.Cmb_0501.TabIndex = 2
        '
        'Gpb_0503
        '
        Me.Gpb_0503.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_0503.Controls.Add(Me.Label11)
        Me.Gpb_0503.Controls.Add(Me.Btn_0506)
        Me.Gpb_0503.Controls.Add(Me.Btn_0505)
        Me.Gpb_0503.Controls.Add(Me.Btn_0504)
        Me.Gpb_0503.Controls.Add(Me.Txt_0509)
        Me.Gpb_0503.Controls.Add(Me.Label9)
        Me.Gpb_0503.Controls.Add(Me.Txt_0508)
        Me.Gpb_0503.Controls.Add(Me.Txt_0507)
        Me.Gpb_0503.Controls.Add(Me.Txt_0506)
        Me.Gpb_0503.Controls.Add(Me.Label6)
        Me.Gpb_0503.Controls.Add(Me.Label7)
        Me.Gpb_0503.Controls.Add(Me.Label8)
        Me.Gpb_0503.Controls.Add(Me.Lbl_0504)
        Me.Gpb_0503.Controls.Add(Me.Lbl_0505)
        Me.Gpb_0503.Controls.Add(Me.Lbl_0506)
        Me.Gpb_0503.Location = New System.Drawing.Point(12, 204)
        Me.Gpb_0503.Name = "Gpb_0503"
        Me.Gpb_0503.Size = New System.Drawing.Size(330, 126)
        Me.Gpb_0503.TabIndex = 4
        Me.Gpb_0503.TabStop = False
        Me.Gpb_0503.Text = "支持力係数（漁港基準）"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(120, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(17, 12)
        Me.Label11.TabIndex = 83
        Me.Label11.Text = "γ"
        '
        'Btn_0506
        '
        Me.Btn_0506.Location = New System.Drawing.Point(198, 66)
        Me.Btn_0506.Name = "Btn_0506"
        Me.Btn_0506.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0506.TabIndex = 79
        Me.Btn_0506.TabStop = False
        Me.Btn_0506.Text = "≫"
        Me.Btn_0506.UseVisualStyleBackColor = True
        '
        'Btn_0505
        '
        Me.Btn_0505.Location = New System.Drawing.Point(198, 42)
        Me.Btn_0505.Name = "Btn_0505"
        Me.Btn_0505.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0505.TabIndex = 78
        Me.Btn_0505.TabStop = False
        Me.Btn_0505.Text = "≫"
        Me.Btn_0505.UseVisualStyleBackColor = True
        '
        'Btn_0504
        '
        Me.Btn_0504.Location = New System.Drawing.Point(198, 18)
        Me.Btn_0504.Name = "Btn_0504"
        Me.Btn_0504.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0504.TabIndex = 77
        Me.Btn_0504.TabStop = False
        Me.Btn_0504.Text = "≫"
        Me.Btn_0504.UseVisualStyleBackColor = True
        '
        'Txt_0509
        '
        Me.Txt_0509.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0509.Location = New System.Drawing.Point(228, 90)
        Me.Txt_0509.Name = "Txt_0509"
        Me.Txt_0509.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0509.TabIndex = 3
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(138, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 15)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "形状係数β"
        '
        'Txt_0508
        '
        Me.Txt_0508.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0508.Location = New System.Drawing.Point(228, 66)
        Me.Txt_0508.Name = "Txt_0508"
        Me.Txt_0508.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0508.TabIndex = 2
        '
        'Txt_0507
        '
        Me.Txt_0507.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0507.Location = New System.Drawing.Point(228, 42)
        Me.Txt_0507.Name = "Txt_0507"
        Me.Txt_0507.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0507.TabIndex = 1
        '
        'Txt_0506
        '
        Me.Txt_0506.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0506.Location = New System.Drawing.Point(228, 18)
        Me.Txt_0506.Name = "Txt_0506"
        Me.Txt_0506.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0506.TabIndex = 0
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(108, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 15)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Nq"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(108, 48)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 15)
        Me.Label7.TabIndex = 65
        Me.Label7.Text = "N"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(108, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(22, 15)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "φ"
        '
        'Lbl_0504
        '
        Me.Lbl_0504.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0504.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0504.Location = New System.Drawing.Point(114, 24)
        Me.Lbl_0504.Name = "Lbl_0504"
        Me.Lbl_0504.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0504.TabIndex = 80
        Me.Lbl_0504.Text = "0.00"
        Me.Lbl_0504.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_0505
        '
        Me.Lbl_0505.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0505.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0505.Location = New System.Drawing.Point(114, 48)
        Me.Lbl_0505.Name = "Lbl_0505"
        Me.Lbl_0505.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0505.TabIndex = 81
        Me.Lbl_0505.Text = "0.00"
        Me.Lbl_0505.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_0506
        '
        Me.Lbl_0506.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0506.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0506.Location = New System.Drawing.Point(114, 72)
        Me.Lbl_0506.Name = "Lbl_0506"
        Me.Lbl_0506.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0506.TabIndex = 82
        Me.Lbl_0506.Text = "0.00"
        Me.Lbl_0506.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_0502
        '
        Me.Txt_0502.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0502.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0502.Name = "Txt_0502"
        Me.Txt_0502.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0502.TabIndex = 1
        '
        'Gpb_0502
        '
        Me.Gpb_0502.BackColor = System.Drawing.SystemColors.Control
        Me.Gpb_0502.Controls.Add(Me.Label13)
        Me.Gpb_0502.Controls.Add(Me.Btn_0503)
        Me.Gpb_0502.Controls.Add(Me.Btn_0502)
        Me.Gpb_0502.Controls.Add(Me.Btn_0501)
        Me.Gpb_0502.Controls.Add(Me.Txt_0505)
        Me.Gpb_0502.Controls.Add(Me.Txt_0504)
        Me.Gpb_0502.Controls.Add(Me.Txt_0503)
        Me.Gpb_0502.Controls.Add(Me.Label5)
        Me.Gpb_0502.Controls.Add(Me.Label4)
        Me.Gpb_0502.Controls.Add(Me.Label3)
        Me.Gpb_0502.Controls.Add(Me.Lbl_0501)
        Me.Gpb_0502.Controls.Add(Me.Lbl_0502)
        Me.Gpb_0502.Controls.Add(Me.Lbl_0503)
        Me.Gpb_0502.Location = New System.Drawing.Point(12, 96)
        Me.Gpb_0502.Name = "Gpb_0502"
        Me.Gpb_0502.Size = New System.Drawing.Size(330, 102)
        Me.Gpb_0502.TabIndex = 3
        Me.Gpb_0502.TabStop = False
        Me.Gpb_0502.Text = "支持力係数（港湾基準）"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(120, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 12)
        Me.Label13.TabIndex = 84
        Me.Label13.Text = "γ"
        '
        'Btn_0503
        '
        Me.Btn_0503.Location = New System.Drawing.Point(198, 66)
        Me.Btn_0503.Name = "Btn_0503"
        Me.Btn_0503.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0503.TabIndex = 71
        Me.Btn_0503.TabStop = False
        Me.Btn_0503.Text = "≫"
        Me.Btn_0503.UseVisualStyleBackColor = True
        '
        'Btn_0502
        '
        Me.Btn_0502.Location = New System.Drawing.Point(198, 42)
        Me.Btn_0502.Name = "Btn_0502"
        Me.Btn_0502.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0502.TabIndex = 70
        Me.Btn_0502.TabStop = False
        Me.Btn_0502.Text = "≫"
        Me.Btn_0502.UseVisualStyleBackColor = True
        '
        'Btn_0501
        '
        Me.Btn_0501.Location = New System.Drawing.Point(198, 18)
        Me.Btn_0501.Name = "Btn_0501"
        Me.Btn_0501.Size = New System.Drawing.Size(24, 24)
        Me.Btn_0501.TabIndex = 69
        Me.Btn_0501.TabStop = False
        Me.Btn_0501.Text = "≫"
        Me.Btn_0501.UseVisualStyleBackColor = True
        '
        'Txt_0505
        '
        Me.Txt_0505.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0505.Location = New System.Drawing.Point(228, 66)
        Me.Txt_0505.Name = "Txt_0505"
        Me.Txt_0505.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0505.TabIndex = 2
        '
        'Txt_0504
        '
        Me.Txt_0504.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0504.Location = New System.Drawing.Point(228, 42)
        Me.Txt_0504.Name = "Txt_0504"
        Me.Txt_0504.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0504.TabIndex = 1
        '
        'Txt_0503
        '
        Me.Txt_0503.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0503.Location = New System.Drawing.Point(228, 18)
        Me.Txt_0503.Name = "Txt_0503"
        Me.Txt_0503.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0503.TabIndex = 0
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(108, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(24, 15)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Nq"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(108, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 15)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "N"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(108, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 15)
        Me.Label3.TabIndex = 64
        Me.Label3.Text = "φ"
        '
        'Lbl_0501
        '
        Me.Lbl_0501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0501.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0501.Location = New System.Drawing.Point(114, 24)
        Me.Lbl_0501.Name = "Lbl_0501"
        Me.Lbl_0501.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0501.TabIndex = 70
        Me.Lbl_0501.Text = "0.00"
        Me.Lbl_0501.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_0502
        '
        Me.Lbl_0502.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0502.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0502.Location = New System.Drawing.Point(114, 48)
        Me.Lbl_0502.Name = "Lbl_0502"
        Me.Lbl_0502.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0502.TabIndex = 71
        Me.Lbl_0502.Text = "0.00"
        Me.Lbl_0502.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_0503
        '
        Me.Lbl_0503.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl_0503.ForeColor = System.Drawing.Color.Blue
        Me.Lbl_0503.Location = New System.Drawing.Point(114, 72)
        Me.Lbl_0503.Name = "Lbl_0503"
        Me.Lbl_0503.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_0503.TabIndex = 72
        Me.Lbl_0503.Text = "0.00"
        Me.Lbl_0503.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 15)
        Me.Label2.TabIndex = 63
        Me.Label2.Text = "φを求める式"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 15)
        Me.Label1.TabIndex = 62
        Me.Label1.Text = "平均N値"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.Location = New System.Drawing.Point(18, 24)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(222, 15)
        Me.Label91.TabIndex = 61
        Me.Label91.Text = "単位体積重量（kN/m3）　　　 水中"
        '
        'Txt_0501
        '
        Me.Txt_0501.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0501.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0501.Name = "Txt_0501"
        Me.Txt_0501.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0501.TabIndex = 0
        '
        'Gpb_0504
        '
        Me.Gpb_0504.Controls.Add(Me.Opt_0504)
        Me.Gpb_0504.Controls.Add(Me.Opt_0503)
        Me.Gpb_0504.Controls.Add(Me.Txt_0510)
        Me.Gpb_0504.Controls.Add(Me.Label12)
        Me.Gpb_0504.Location = New System.Drawing.Point(12, 438)
        Me.Gpb_0504.Name = "Gpb_0504"
        Me.Gpb_0504.Size = New System.Drawing.Size(354, 78)
        Me.Gpb_0504.TabIndex = 2
        Me.Gpb_0504.TabStop = False
        Me.Gpb_0504.Text = "滑動検討における静止摩擦係数"
        '
        'Opt_0504
        '
        Me.Opt_0504.AutoSize = True
        Me.Opt_0504.Location = New System.Drawing.Point(162, 45)
        Me.Opt_0504.Name = "Opt_0504"
        Me.Opt_0504.Size = New System.Drawing.Size(76, 19)
        Me.Opt_0504.TabIndex = 2
        Me.Opt_0504.TabStop = True
        Me.Opt_0504.Text = "µ=tanφ"
        Me.Opt_0504.UseVisualStyleBackColor = True
        '
        'Opt_0503
        '
        Me.Opt_0503.AutoSize = True
        Me.Opt_0503.Location = New System.Drawing.Point(162, 21)
        Me.Opt_0503.Name = "Opt_0503"
        Me.Opt_0503.Size = New System.Drawing.Size(70, 19)
        Me.Opt_0503.TabIndex = 0
        Me.Opt_0503.TabStop = True
        Me.Opt_0503.Text = "入力値"
        Me.Opt_0503.UseVisualStyleBackColor = True
        '
        'Txt_0510
        '
        Me.Txt_0510.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0510.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0510.Name = "Txt_0510"
        Me.Txt_0510.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0510.TabIndex = 1
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(115, 15)
        Me.Label12.TabIndex = 64
        Me.Label12.Text = "静止摩擦係数　µ"
        '
        'Gpb_0505
        '
        Me.Gpb_0505.Controls.Add(Me.Txt_0512)
        Me.Gpb_0505.Controls.Add(Me.Txt_0513)
        Me.Gpb_0505.Controls.Add(Me.Label18)
        Me.Gpb_0505.Controls.Add(Me.Label19)
        Me.Gpb_0505.Controls.Add(Me.Label20)
        Me.Gpb_0505.Controls.Add(Me.Txt_0511)
        Me.Gpb_0505.Location = New System.Drawing.Point(384, 90)
        Me.Gpb_0505.Name = "Gpb_0505"
        Me.Gpb_0505.Size = New System.Drawing.Size(354, 102)
        Me.Gpb_0505.TabIndex = 3
        Me.Gpb_0505.TabStop = False
        Me.Gpb_0505.Text = "粘性土地盤"
        '
        'Txt_0512
        '
        Me.Txt_0512.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0512.Location = New System.Drawing.Point(240, 42)
        Me.Txt_0512.Name = "Txt_0512"
        Me.Txt_0512.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0512.TabIndex = 1
        '
        'Txt_0513
        '
        Me.Txt_0513.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0513.Location = New System.Drawing.Point(240, 66)
        Me.Txt_0513.Name = "Txt_0513"
        Me.Txt_0513.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0513.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(18, 72)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(211, 15)
        Me.Label18.TabIndex = 63
        Me.Label18.Text = "粘着勾配　　 　　　　　　　　　　　K"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 48)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(219, 15)
        Me.Label19.TabIndex = 62
        Me.Label19.Text = "陸側基準面での粘着力　　　　　Co"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(18, 24)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(222, 15)
        Me.Label20.TabIndex = 61
        Me.Label20.Text = "単位体積重量（kN/m3）　　　 水中"
        '
        'Txt_0511
        '
        Me.Txt_0511.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0511.Location = New System.Drawing.Point(240, 18)
        Me.Txt_0511.Name = "Txt_0511"
        Me.Txt_0511.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0511.TabIndex = 0
        '
        'Gpb_0506
        '
        Me.Gpb_0506.Controls.Add(Me.Chk_0501)
        Me.Gpb_0506.Controls.Add(Me.Opt_0506)
        Me.Gpb_0506.Controls.Add(Me.Opt_0505)
        Me.Gpb_0506.Controls.Add(Me.Label10)
        Me.Gpb_0506.Controls.Add(Me.Txt_0514)
        Me.Gpb_0506.Controls.Add(Me.Label14)
        Me.Gpb_0506.Location = New System.Drawing.Point(384, 198)
        Me.Gpb_0506.Name = "Gpb_0506"
        Me.Gpb_0506.Size = New System.Drawing.Size(354, 204)
        Me.Gpb_0506.TabIndex = 4
        Me.Gpb_0506.TabStop = False
        Me.Gpb_0506.Text = "滑動検討において"
        '
        'Chk_0501
        '
        Me.Chk_0501.AutoSize = True
        Me.Chk_0501.Location = New System.Drawing.Point(18, 156)
        Me.Chk_0501.Name = "Chk_0501"
        Me.Chk_0501.Size = New System.Drawing.Size(267, 34)
        Me.Chk_0501.TabIndex = 3
        Me.Chk_0501.Text = "滑動の検討において、支持面が傾斜する" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "場合の改良幅Bを斜長長とする"
        Me.Chk_0501.UseVisualStyleBackColor = True
        '
        'Opt_0506
        '
        Me.Opt_0506.AutoSize = True
        Me.Opt_0506.Location = New System.Drawing.Point(18, 90)
        Me.Opt_0506.Name = "Opt_0506"
        Me.Opt_0506.Size = New System.Drawing.Size(266, 19)
        Me.Opt_0506.TabIndex = 1
        Me.Opt_0506.TabStop = True
        Me.Opt_0506.Text = "µ×∑v　（強度が見込める粘性土地盤）"
        Me.Opt_0506.UseVisualStyleBackColor = True
        '
        'Opt_0505
        '
        Me.Opt_0505.AutoSize = True
        Me.Opt_0505.Location = New System.Drawing.Point(18, 66)
        Me.Opt_0505.Name = "Opt_0505"
        Me.Opt_0505.Size = New System.Drawing.Size(248, 19)
        Me.Opt_0505.TabIndex = 0
        Me.Opt_0505.TabStop = True
        Me.Opt_0505.Text = "Cu×B　（通常の浮き型：B=改良幅）"
        Me.Opt_0505.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 24)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(275, 30)
        Me.Label10.TabIndex = 69
        Me.Label10.Text = "改良体底面に作用するせん断力の算出方法" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "を粘性土の性質によって切り替えます"
        '
        'Txt_0514
        '
        Me.Txt_0514.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0514.Location = New System.Drawing.Point(240, 120)
        Me.Txt_0514.Name = "Txt_0514"
        Me.Txt_0514.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0514.TabIndex = 2
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(102, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(135, 15)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "静止摩擦係数　　　µ"
        '
        'Dialog1
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(783, 574)
        Me.Controls.Add(Me.Gpb_0506)
        Me.Controls.Add(Me.Gpb_0505)
        Me.Controls.Add(Me.Gpb_0504)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.Gpb_0501)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "支持層条件"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Gpb_0501.ResumeLayout(False)
        Me.Gpb_0501.PerformLayout()
        Me.Gpb_0503.ResumeLayout(False)
        Me.Gpb_0503.PerformLayout()
        Me.Gpb_0502.ResumeLayout(False)
        Me.Gpb_0502.PerformLayout()
        Me.Gpb_0504.ResumeLayout(False)
        Me.Gpb_0504.PerformLayout()
        Me.Gpb_0505.ResumeLayout(False)
        Me.Gpb_0505.PerformLayout()
        Me.Gpb_0506.ResumeLayout(False)
        Me.Gpb_0506.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Opt_0501 As System.Windows.Forms.RadioButton
    Friend WithEvents Opt_0502 As System.Windows.Forms.RadioButton
    Friend WithEvents Gpb_0501 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0501 As System.Windows.Forms.TextBox
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents Gpb_0503 As System.Windows.Forms.GroupBox
    Friend WithEvents Txt_0509 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Txt_0508 As TextBox
    Friend WithEvents Txt_0507 As TextBox
    Friend WithEvents Txt_0506 As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Txt_0502 As TextBox
    Friend WithEvents Gpb_0502 As GroupBox
    Friend WithEvents Txt_0505 As TextBox
    Friend WithEvents Txt_0504 As TextBox
    Friend WithEvents Txt_0503 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Gpb_0504 As GroupBox
    Friend WithEvents Opt_0503 As RadioButton
    Friend WithEvents Txt_0510 As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents Opt_0504 As RadioButton
    Friend WithEvents Cmb_0501 As ComboBox
    Friend WithEvents Gpb_0505 As GroupBox
    Friend WithEvents Txt_0512 As TextBox
    Friend WithEvents Txt_0513 As TextBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Txt_0511 As TextBox
    Friend WithEvents Gpb_0506 As GroupBox
    Friend WithEvents Chk_0501 As CheckBox
    Friend WithEvents Opt_0506 As RadioButton
    Friend WithEvents Opt_0505 As RadioButton
    Friend WithEvents Label10 As Label
    Friend WithEvents Txt_0514 As TextBox
    Friend WithEvents Label14 As Label
    Friend WithEvents Btn_0503 As Button
    Friend WithEvents Btn_0502 As Button
    Friend WithEvents Btn_0501 As Button
    Friend WithEvents Btn_0506 As Button
    Friend WithEvents Btn_0505 As Button
    Friend WithEvents Btn_0504 As Button
    Friend WithEvents Lbl_0504 As Label
    Friend WithEvents Lbl_0505 As Label
    Friend WithEvents Lbl_0506 As Label
    Friend WithEvents Lbl_0501 As Label
    Friend WithEvents Lbl_0502 As Label
    Friend WithEvents Lbl_0503 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
End Class
