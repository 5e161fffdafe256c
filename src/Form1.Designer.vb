<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.Mnu_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnu_Import = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnu_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Input = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Ground = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Support = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_LandSoil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_BodySoil = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnu_AddRect = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_AddFree = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Sep4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Mnu_Custom = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Calc = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Run = New System.Windows.Forms.ToolStripMenuItem()
        Me.Mnu_Result = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Lbl_Status = New System.Windows.Forms.ToolStripStatusLabel()
        Me.pic_gm = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.pic_gm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_File, Me.Mnu_Input, Me.Mnu_Calc})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(984, 24)
        Me.MenuStrip1.TabIndex = 0
        '
        'Mnu_File
        '
        Me.Mnu_File.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_New, Me.Mnu_Open, Me.Mnu_Save, Me.Mnu_SaveAs, Me.Mnu_Sep1, Me.Mnu_Import, Me.Mnu_Sep2, Me.Mnu_Exit})
        Me.Mnu_File.Name = "Mnu_File"
        Me.Mnu_File.Text = "ファイル(&F)"
        '
        'Mnu_New
        '
        Me.Mnu_New.Name = "Mnu_New"
        Me.Mnu_New.Text = "新規作成(&N)"
        '
        'Mnu_Open
        '
        Me.Mnu_Open.Name = "Mnu_Open"
        Me.Mnu_Open.Text = "開く(&O)..."
        '
        'Mnu_Save
        '
        Me.Mnu_Save.Name = "Mnu_Save"
        Me.Mnu_Save.Text = "上書き保存(&S)"
        '
        'Mnu_SaveAs
        '
        Me.Mnu_SaveAs.Name = "Mnu_SaveAs"
        Me.Mnu_SaveAs.Text = "名前を付けて保存(&A)..."
        '
        'Mnu_Sep1
        '
        Me.Mnu_Sep1.Name = "Mnu_Sep1"
        '
        'Mnu_Import
        '
        Me.Mnu_Import.Name = "Mnu_Import"
        Me.Mnu_Import.Text = "重力式データの読込(&G)..."
        '
        'Mnu_Sep2
        '
        Me.Mnu_Sep2.Name = "Mnu_Sep2"
        '
        'Mnu_Exit
        '
        Me.Mnu_Exit.Name = "Mnu_Exit"
        Me.Mnu_Exit.Text = "終了(&X)"
        '
        'Mnu_Input
        '
        Me.Mnu_Input.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Ground, Me.Mnu_Support, Me.Mnu_LandSoil, Me.Mnu_BodySoil, Me.Mnu_Sep3, Me.Mnu_AddRect, Me.Mnu_AddFree, Me.Mnu_Sep4, Me.Mnu_Custom})
        Me.Mnu_Input.Name = "Mnu_Input"
        Me.Mnu_Input.Text = "入力(&I)"
        '
        'Mnu_Ground
        '
        Me.Mnu_Ground.Name = "Mnu_Ground"
        Me.Mnu_Ground.Text = "地表面条件..."
        '
        'Mnu_Support
        '
        Me.Mnu_Support.Name = "Mnu_Support"
        Me.Mnu_Support.Text = "支持層条件..."
        '
        'Mnu_LandSoil
        '
        Me.Mnu_LandSoil.Name = "Mnu_LandSoil"
        Me.Mnu_LandSoil.Text = "陸側土層の詳細設定..."
        '
        'Mnu_BodySoil
        '
        Me.Mnu_BodySoil.Name = "Mnu_BodySoil"
        Me.Mnu_BodySoil.Text = "改良体の土層諸元..."
        '
        'Mnu_Sep3
        '
        Me.Mnu_Sep3.Name = "Mnu_Sep3"
        '
        'Mnu_AddRect
        '
        Me.Mnu_AddRect.Name = "Mnu_AddRect"
        Me.Mnu_AddRect.Text = "矩形形状ブロックの追加..."
        '
        'Mnu_AddFree
        '
        Me.Mnu_AddFree.Name = "Mnu_AddFree"
        Me.Mnu_AddFree.Text = "任意形状ブロックの追加..."
        '
        'Mnu_Sep4
        '
        Me.Mnu_Sep4.Name = "Mnu_Sep4"
        '
        'Mnu_Custom
        '
        Me.Mnu_Custom.Name = "Mnu_Custom"
        Me.Mnu_Custom.Text = "カスタマイズ..."
        '
        'Mnu_Calc
        '
        Me.Mnu_Calc.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Mnu_Run, Me.Mnu_Result})
        Me.Mnu_Calc.Name = "Mnu_Calc"
        Me.Mnu_Calc.Text = "計算(&C)"
        '
        'Mnu_Run
        '
        Me.Mnu_Run.Name = "Mnu_Run"
        Me.Mnu_Run.Text = "計算実行(&R)"
        '
        'Mnu_Result
        '
        Me.Mnu_Result.Name = "Mnu_Result"
        Me.Mnu_Result.Text = "安定計算結果..."
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Lbl_Status})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 639)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(984, 22)
        Me.StatusStrip1.TabIndex = 2
        '
        'Lbl_Status
        '
        Me.Lbl_Status.Name = "Lbl_Status"
        Me.Lbl_Status.Text = ""
        '
        'pic_gm
        '
        Me.pic_gm.BackColor = System.Drawing.Color.Black
        Me.pic_gm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_gm.Location = New System.Drawing.Point(0, 24)
        Me.pic_gm.Name = "pic_gm"
        Me.pic_gm.Size = New System.Drawing.Size(984, 615)
        Me.pic_gm.TabIndex = 1
        Me.pic_gm.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 661)
        Me.Controls.Add(Me.pic_gm)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "深層混合処理工法　安定計算"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        CType(Me.pic_gm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents Mnu_File As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_New As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Open As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Save As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_SaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnu_Import As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnu_Exit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Input As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Ground As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Support As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_LandSoil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_BodySoil As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnu_AddRect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_AddFree As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Sep4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Mnu_Custom As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Calc As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Run As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Mnu_Result As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Lbl_Status As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents pic_gm As System.Windows.Forms.PictureBox
End Class
