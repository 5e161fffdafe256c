''' <summary>
''' Dialog for entering or editing one rectangular block: its name, three weights, width and height,
''' and its reference coordinates. The constructor sets blk_sw, and both Load and OK branch on it: 0
''' starts from blank defaults, any other value loads and edits the existing cbdy.bl(body_no) entry.
''' OK validates the inputs, writes them back, moves Cx/bx and Cy/by by the change in the reference
''' point, then calls blk_point. body_no must point at the target block before the dialog is shown.
''' The shared Select_Mode flag makes the first click in a text box select its whole text.
''' </summary>
Public Class Dialog3

    ''' <summary>
    ''' 0 means a new block (blank fields, plus name registration and blk_mid_pnt on OK); any other
    ''' value edits the existing entry at body_no.
    ''' </summary>
    Public blk_sw As Integer

    Public Sub New(ByVal Value As Integer)

        ' このメソッド呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        blk_sw = Value

    End Sub
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click


        Dim flg As Integer
        Dim mg As String = ""

        ' flg stays 1 unless every check passes, and only the first failing field is named.
        ' Weights are tested with Abs, so -1.5 passes, but width and height must be strictly
        ' positive; blank or non-numeric text gives Val = 0 and fails.
        flg = 1
        If (Math.Abs(Val(Txt_0202.Text)) <= 0) Then '飽和重量
            mg = "飽和重量"
        ElseIf (Math.Abs(Val(Txt_0203.Text)) <= 0) Then '湿潤重量
            mg = "湿潤重量"
        ElseIf (Math.Abs(Val(Txt_0204.Text)) <= 0) Then '水中重量
            mg = "水中重量"
        ElseIf (Val(Txt_0205.Text) <= 0) Then '横断方向
            mg = "横断方向"
        ElseIf (Val(Txt_0206.Text) <= 0) Then '高さ方向 
            mg = "高さ方向"
        Else
            flg = 0

        End If

        If (flg = 1) Then
            MessageBox.Show(mg + "の入力に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' データの更新
        cbdy.bl(body_no).a.Tp = 1 'ブロック種別（1.矩形、2.円、）

        '-----   寸法・外形   -----'
        cbdy.bl(body_no).b.Nm = Trim(Txt_0201.Text)    '名称
        ' The wt indexes do not follow the text box order (0203→0, 0204→1, 0202→2); Dialog3_Load
        ' uses the same mapping, so change both together.
        cbdy.bl(body_no).b.wt(0) = Val(Txt_0203.Text)  '湿潤重量
        cbdy.bl(body_no).b.wt(1) = Val(Txt_0204.Text)  '水中重量
        cbdy.bl(body_no).b.wt(2) = Val(Txt_0202.Text)  '飽和重量

        cbdy.bl(body_no).b.x(0) = Val(Txt_0205.Text)   '横断方向
        cbdy.bl(body_no).b.y(0) = Val(Txt_0206.Text)   '高さ方向

        Dim bfs_val As Double

        bfs_val = Val(Txt_0207.Text)
        ' Shift by new minus old: Gx 2.0 → 5.0 adds 3.0 to Cx and bx. This must run before Gx is
        ' overwritten below.
        cbdy.bl(body_no).b.Cx = cbdy.bl(body_no).b.Cx + (bfs_val - cbdy.bl(body_no).b.Gx)   '重心座標X 移動量は新-旧
        cbdy.bl(body_no).b.bx = cbdy.bl(body_no).b.bx + (bfs_val - cbdy.bl(body_no).b.Gx)   '浮心座標X 移動量は新-旧
        cbdy.bl(body_no).b.Gx = bfs_val                                                     '基準座標X

        bfs_val = Val(Txt_0208.Text)
        cbdy.bl(body_no).b.Cy = cbdy.bl(body_no).b.Cy + (bfs_val - cbdy.bl(body_no).b.Gy)   '重心座標Y 移動量は新-旧
        cbdy.bl(body_no).b.by = cbdy.bl(body_no).b.by + (bfs_val - cbdy.bl(body_no).b.Gy)   '浮心座標Y 移動量は新-旧
        cbdy.bl(body_no).b.Gy = bfs_val                                                     '基準座標Y

        ' Called only after the size and reference coordinates are stored, so it works on the
        ' updated entry.
        Call blk_point(body_no) '節点座標リストを再設定

        ' Only a new block gets its Blk_Name slot and blk_mid_pnt; an edit keeps the existing
        ' ones.
        If (blk_sw = 0) Then
            Blk_Name(body_no) = body_no
        End If

        If (blk_sw = 0) Then
            Call blk_mid_pnt(body_no)
        End If

        ' Cancel returns without touching cbdy, so OK is the only result that means data changed.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub GroupBox1_Enter(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub Label8_Click(sender As System.Object, e As System.EventArgs) Handles Label8.Click

    End Sub

    Private Sub Dialog3_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '        初期表示

        If (blk_sw = 0) Then
            Txt_0201.Text = ""
            ' New-block defaults; Exit Sub skips reading cbdy entirely.
            Txt_0202.Text = "0.000" '飽和単位体積重量
            Txt_0203.Text = "0.000" '湿潤単位体積重量
            Txt_0204.Text = "0.000" '水中単位体積重量
            Txt_0205.Text = "0.000" '横断方向
            Txt_0206.Text = "0.000" '高さ方向

            Txt_0207.Text = "0.000"
            Txt_0208.Text = "0.000"
            Exit Sub
        End If

        Txt_0201.Text = cbdy.bl(body_no).b.Nm
        ' "###0.000" always shows three decimals, matching the LostFocus format.
        Txt_0203.Text = Format(cbdy.bl(body_no).b.wt(0), "###0.000") '湿潤単位体積重量
        Txt_0204.Text = Format(cbdy.bl(body_no).b.wt(1), "###0.000") '水中単位体積重量
        Txt_0202.Text = Format(cbdy.bl(body_no).b.wt(2), "###0.000") '飽和単位体積重量
        Txt_0205.Text = Format(cbdy.bl(body_no).b.x(0), "###0.000") '横断方向
        Txt_0206.Text = Format(cbdy.bl(body_no).b.y(0), "###0.000") '高さ方向

        Txt_0207.Text = Format(cbdy.bl(body_no).b.Gx, "###0.000") 'ブロック配置基準座標
        Txt_0208.Text = Format(cbdy.bl(body_no).b.Gy, "###0.000") 'ブロック配置基準座標

    End Sub

    Private Sub Txt_0201_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Txt_0205.MouseDown, Txt_0208.MouseDown, Txt_0207.MouseDown, Txt_0206.MouseDown, Txt_0204.MouseDown, Txt_0203.MouseDown, Txt_0202.MouseDown, Txt_0201.MouseDown

        Dim tb As TextBox

        tb = CType(sender, TextBox)
        ' Only the first click after focus selects all text. Later clicks place the caret normally
        ' until LostFocus clears the flag.
        If (Select_Mode = False) Then
            tb.SelectionStart = 0
            tb.SelectionLength = tb.Text.Length
            Select_Mode = True
        End If

    End Sub

    Private Sub Txt_0202_LostFocus(sender As Object, e As System.EventArgs) Handles Txt_0208.LostFocus, Txt_0207.LostFocus, Txt_0206.LostFocus, Txt_0205.LostFocus, Txt_0204.LostFocus, Txt_0203.LostFocus, Txt_0202.LostFocus

        Dim tb As TextBox

        tb = CType(sender, TextBox)
        ' Non-numeric text becomes "0.000" because Val returns 0. The name box is left out here
        ' and only resets the flag.
        tb.Text = Format(Val(tb.Text), "0.000")
        Select_Mode = False

    End Sub

    Private Sub Txt_0201_LostFocus(sender As System.Object, e As System.EventArgs) Handles Txt_0201.LostFocus

        Select_Mode = False

    End Sub

    Private Sub Txt_0202_TextChanged(sender As Object, e As EventArgs) Handles Txt_0202.TextChanged

    End Sub
End Class
