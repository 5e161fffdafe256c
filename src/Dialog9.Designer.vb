<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog9
    Inherits System.Windows.Forms.Form

    'Form 1 はオーバーライドされた dispose を実行してコンポーネントのクリーン アップ リストを消去します。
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Txt_0101 = New System.Windows.Forms.TextBox()
        Me.Txt_0102 = New System.Windows.Forms.TextBox()
        Me.Txt_0103 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Txt_0106 = New System.Windows.Forms.TextBox()
        Me.Txt_0105 = New System.Windows.Forms.TextBox()
        Me.Txt_0104 = New System.Windows.Forms.TextBox()
        Me.Txt_0107 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Opt_0103 = New System.Windows.Forms.RadioButton()
        Me.Opt_0102 = New System.Windows.Forms.RadioButton()
        Me.Opt_0101 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Opt_0105 = New System.Windows.Forms.RadioButton()
        Me.Opt_0104 = New System.Windows.Forms.RadioButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Opt_0111 = New System.Windows.Forms.RadioButton()
        Me.Opt_0110 = New System.Windows.Forms.RadioButton()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Opt_0109 = New System.Windows.Forms.RadioButton()
        Me.Opt_0108 = New System.Windows.Forms.RadioButton()
        Me.Opt_0106 = New System.Windows.Forms.RadioButton()
        Me.Opt_0107 = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Opt_0115 = New System.Windows.Forms.RadioButton()
        Me.Opt_0114 = New System.Windows.Forms.RadioButton()
        Me.Opt_0113 = New System.Windows.Forms.RadioButton()
        Me.Opt_0112 = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(492, 614)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(195, 34)
        Me.TableLayoutPanel1.TabIndex = 12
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "壁面摩擦角　　 δ（度）"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 15)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "粘性土崩壊角　ζ（度）"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(372, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 15)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "圧密平衡係数　Kc"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(372, 42)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 15)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "静止土圧係数　K0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(372, 66)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(166, 15)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "地表面形状ダミー長さ（m）"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(372, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(161, 15)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "抜け出しの検討ピッチ（m）"
        '
        'Txt_0101
        '
        Me.Txt_0101.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0101.Location = New System.Drawing.Point(246, 12)
        Me.Txt_0101.Name = "Txt_0101"
        Me.Txt_0101.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0101.TabIndex = 0
        '
        'Txt_0102
        '
        Me.Txt_0102.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0102.Location = New System.Drawing.Point(246, 36)
        Me.Txt_0102.Name = "Txt_0102"
        Me.Txt_0102.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0102.TabIndex = 1
        '
        'Txt_0103
        '
        Me.Txt_0103.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0103.Location = New System.Drawing.Point(246, 60)
        Me.Txt_0103.Name = "Txt_0103"
        Me.Txt_0103.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0103.TabIndex = 2
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(198, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 15)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "常時"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(186, 66)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 15)
        Me.Label8.TabIndex = 13
        Me.Label8.Text = "地震時"
        '
        'Txt_0106
        '
        Me.Txt_0106.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0106.Location = New System.Drawing.Point(582, 60)
        Me.Txt_0106.Name = "Txt_0106"
        Me.Txt_0106.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0106.TabIndex = 5
        '
        'Txt_0105
        '
        Me.Txt_0105.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0105.Location = New System.Drawing.Point(582, 36)
        Me.Txt_0105.Name = "Txt_0105"
        Me.Txt_0105.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0105.TabIndex = 4
        '
        'Txt_0104
        '
        Me.Txt_0104.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0104.Location = New System.Drawing.Point(582, 12)
        Me.Txt_0104.Name = "Txt_0104"
        Me.Txt_0104.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0104.TabIndex = 3
        '
        'Txt_0107
        '
        Me.Txt_0107.Font = New System.Drawing.Font("ＭＳ ゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Txt_0107.Location = New System.Drawing.Point(582, 84)
        Me.Txt_0107.Name = "Txt_0107"
        Me.Txt_0107.Size = New System.Drawing.Size(82, 22)
        Me.Txt_0107.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Opt_0103)
        Me.GroupBox1.Controls.Add(Me.Opt_0102)
        Me.GroupBox1.Controls.Add(Me.Opt_0101)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(678, 96)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "地表面を任意形状としたときの荷重計算方法"
        '
        'Opt_0103
        '
        Me.Opt_0103.AutoSize = True
        Me.Opt_0103.Location = New System.Drawing.Point(18, 66)
        Me.Opt_0103.Name = "Opt_0103"
        Me.Opt_0103.Size = New System.Drawing.Size(484, 19)
        Me.Opt_0103.TabIndex = 2
        Me.Opt_0103.TabStop = True
        Me.Opt_0103.Text = "改良体底面における崩壊角より上載荷重を算出し、全土層の上載荷重とする"
        Me.Opt_0103.UseVisualStyleBackColor = True
        '
        'Opt_0102
        '
        Me.Opt_0102.AutoSize = True
        Me.Opt_0102.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0102.Name = "Opt_0102"
        Me.Opt_0102.Size = New System.Drawing.Size(287, 19)
        Me.Opt_0102.TabIndex = 1
        Me.Opt_0102.TabStop = True
        Me.Opt_0102.Text = "各土層毎の崩壊角より上載荷重を算出する"
        Me.Opt_0102.UseVisualStyleBackColor = True
        '
        'Opt_0101
        '
        Me.Opt_0101.AutoSize = True
        Me.Opt_0101.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0101.Name = "Opt_0101"
        Me.Opt_0101.Size = New System.Drawing.Size(454, 19)
        Me.Opt_0101.TabIndex = 0
        Me.Opt_0101.TabStop = True
        Me.Opt_0101.Text = "海底面における崩壊角より上載荷重を算出し、全土層の上載荷重とする"
        Me.Opt_0101.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Opt_0105)
        Me.GroupBox2.Controls.Add(Me.Opt_0104)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 222)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(330, 72)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設計震度、見かけの震度の丸め方法"
        '
        'Opt_0105
        '
        Me.Opt_0105.AutoSize = True
        Me.Opt_0105.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0105.Name = "Opt_0105"
        Me.Opt_0105.Size = New System.Drawing.Size(155, 19)
        Me.Opt_0105.TabIndex = 1
        Me.Opt_0105.TabStop = True
        Me.Opt_0105.Text = "二捨三入、七捨八入"
        Me.Opt_0105.UseVisualStyleBackColor = True
        '
        'Opt_0104
        '
        Me.Opt_0104.AutoSize = True
        Me.Opt_0104.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0104.Name = "Opt_0104"
        Me.Opt_0104.Size = New System.Drawing.Size(85, 19)
        Me.Opt_0104.TabIndex = 0
        Me.Opt_0104.TabStop = True
        Me.Opt_0104.Text = "四捨五入"
        Me.Opt_0104.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.GroupBox6)
        Me.GroupBox4.Controls.Add(Me.GroupBox5)
        Me.GroupBox4.Location = New System.Drawing.Point(12, 300)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(678, 180)
        Me.GroupBox4.TabIndex = 10
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "見かけの震度を二建の式で計算する場合"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Opt_0111)
        Me.GroupBox6.Controls.Add(Me.Opt_0110)
        Me.GroupBox6.Location = New System.Drawing.Point(12, 96)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(654, 72)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "前面水位位置"
        '
        'Opt_0111
        '
        Me.Opt_0111.AutoSize = True
        Me.Opt_0111.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0111.Name = "Opt_0111"
        Me.Opt_0111.Size = New System.Drawing.Size(233, 19)
        Me.Opt_0111.TabIndex = 1
        Me.Opt_0111.TabStop = True
        Me.Opt_0111.Text = "海底面位置を前面水位として使用"
        Me.Opt_0111.UseVisualStyleBackColor = True
        '
        'Opt_0110
        '
        Me.Opt_0110.AutoSize = True
        Me.Opt_0110.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0110.Name = "Opt_0110"
        Me.Opt_0110.Size = New System.Drawing.Size(224, 19)
        Me.Opt_0110.TabIndex = 0
        Me.Opt_0110.TabStop = True
        Me.Opt_0110.Text = "L.W.L.位置を前面水位として使用"
        Me.Opt_0110.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Opt_0109)
        Me.GroupBox5.Controls.Add(Me.Opt_0108)
        Me.GroupBox5.Location = New System.Drawing.Point(12, 18)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(654, 72)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "残留水位位置"
        '
        'Opt_0109
        '
        Me.Opt_0109.AutoSize = True
        Me.Opt_0109.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0109.Name = "Opt_0109"
        Me.Opt_0109.Size = New System.Drawing.Size(293, 19)
        Me.Opt_0109.TabIndex = 1
        Me.Opt_0109.TabStop = True
        Me.Opt_0109.Text = "地表面天端位置を残留水位位置として使用"
        Me.Opt_0109.UseVisualStyleBackColor = True
        '
        'Opt_0108
        '
        Me.Opt_0108.AutoSize = True
        Me.Opt_0108.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0108.Name = "Opt_0108"
        Me.Opt_0108.Size = New System.Drawing.Size(141, 19)
        Me.Opt_0108.TabIndex = 0
        Me.Opt_0108.TabStop = True
        Me.Opt_0108.Text = "実残留水位を使用"
        Me.Opt_0108.UseVisualStyleBackColor = True
        '
        'Opt_0106
        '
        Me.Opt_0106.AutoSize = True
        Me.Opt_0106.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0106.Name = "Opt_0106"
        Me.Opt_0106.Size = New System.Drawing.Size(207, 19)
        Me.Opt_0106.TabIndex = 0
        Me.Opt_0106.TabStop = True
        Me.Opt_0106.Text = "五捨五入　JIS Z8401 規則Ａ"
        Me.Opt_0106.UseVisualStyleBackColor = True
        '
        'Opt_0107
        '
        Me.Opt_0107.AutoSize = True
        Me.Opt_0107.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0107.Name = "Opt_0107"
        Me.Opt_0107.Size = New System.Drawing.Size(208, 19)
        Me.Opt_0107.TabIndex = 1
        Me.Opt_0107.TabStop = True
        Me.Opt_0107.Text = "四捨五入　JIS Z8401 規則Ｂ"
        Me.Opt_0107.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Opt_0107)
        Me.GroupBox3.Controls.Add(Me.Opt_0106)
        Me.GroupBox3.Location = New System.Drawing.Point(360, 222)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(330, 72)
        Me.GroupBox3.TabIndex = 9
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "小数点以下の丸め方法"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Opt_0115)
        Me.GroupBox7.Controls.Add(Me.Opt_0114)
        Me.GroupBox7.Controls.Add(Me.Opt_0113)
        Me.GroupBox7.Controls.Add(Me.Opt_0112)
        Me.GroupBox7.Location = New System.Drawing.Point(12, 486)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(678, 120)
        Me.GroupBox7.TabIndex = 11
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "粘性土の土圧強度を求める時、ルート内がマイナス値の場合"
        '
        'Opt_0115
        '
        Me.Opt_0115.AutoSize = True
        Me.Opt_0115.Location = New System.Drawing.Point(18, 90)
        Me.Opt_0115.Name = "Opt_0115"
        Me.Opt_0115.Size = New System.Drawing.Size(147, 19)
        Me.Opt_0115.TabIndex = 3
        Me.Opt_0115.TabStop = True
        Me.Opt_0115.Text = "∑γh+wで計算する"
        Me.Opt_0115.UseVisualStyleBackColor = True
        '
        'Opt_0114
        '
        Me.Opt_0114.AutoSize = True
        Me.Opt_0114.Location = New System.Drawing.Point(18, 66)
        Me.Opt_0114.Name = "Opt_0114"
        Me.Opt_0114.Size = New System.Drawing.Size(148, 19)
        Me.Opt_0114.TabIndex = 2
        Me.Opt_0114.TabStop = True
        Me.Opt_0114.Text = "岡部の式で計算する"
        Me.Opt_0114.UseVisualStyleBackColor = True
        '
        'Opt_0113
        '
        Me.Opt_0113.AutoSize = True
        Me.Opt_0113.Location = New System.Drawing.Point(18, 42)
        Me.Opt_0113.Name = "Opt_0113"
        Me.Opt_0113.Size = New System.Drawing.Size(178, 19)
        Me.Opt_0113.TabIndex = 1
        Me.Opt_0113.TabStop = True
        Me.Opt_0113.Text = "常時の土圧式で計算する"
        Me.Opt_0113.UseVisualStyleBackColor = True
        '
        'Opt_0112
        '
        Me.Opt_0112.AutoSize = True
        Me.Opt_0112.Location = New System.Drawing.Point(18, 18)
        Me.Opt_0112.Name = "Opt_0112"
        Me.Opt_0112.Size = New System.Drawing.Size(305, 19)
        Me.Opt_0112.TabIndex = 0
        Me.Opt_0112.TabStop = True
        Me.Opt_0112.Text = "カスタマイズで指定した崩壊角を用いて計算する"
        Me.Opt_0112.UseVisualStyleBackColor = True
        '
        'Dialog9
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(703, 661)
        Me.Controls.Add(Me.GroupBox7)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Txt_0107)
        Me.Controls.Add(Me.Txt_0106)
        Me.Controls.Add(Me.Txt_0105)
        Me.Controls.Add(Me.Txt_0104)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Txt_0103)
        Me.Controls.Add(Me.Txt_0102)
        Me.Controls.Add(Me.Txt_0101)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog9"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "カスタマイズ"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Txt_0101 As TextBox
    Friend WithEvents Txt_0102 As TextBox
    Friend WithEvents Txt_0103 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Txt_0106 As TextBox
    Friend WithEvents Txt_0105 As TextBox
    Friend WithEvents Txt_0104 As TextBox
    Friend WithEvents Txt_0107 As TextBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Opt_0103 As RadioButton
    Friend WithEvents Opt_0102 As RadioButton
    Friend WithEvents Opt_0101 As RadioButton
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents Opt_0105 As RadioButton
    Friend WithEvents Opt_0104 As RadioButton
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Opt_0111 As RadioButton
    Friend WithEvents Opt_0110 As RadioButton
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents Opt_0109 As RadioButton
    Friend WithEvents Opt_0108 As RadioButton
    Friend WithEvents Opt_0106 As RadioButton
    Friend WithEvents Opt_0107 As RadioButton
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents GroupBox7 As GroupBox
    Friend WithEvents Opt_0115 As RadioButton
    Friend WithEvents Opt_0114 As RadioButton
    Friend WithEvents Opt_0113 As RadioButton
    Friend WithEvents Opt_0112 As RadioButton
End Class
