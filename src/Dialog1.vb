''' <summary>
''' Edits a shared set of support-layer ground parameters held in csji. The Load handler copies its
''' fields into text boxes, radio buttons, a combo box and a check box, and the OK handler checks
''' the unit weight and writes every control back into csji before closing with DialogResult.OK.
''' Choosing sandy or cohesive soil swaps which group boxes are shown and carries the unit weight
''' across between the two boxes that hold it. While editing, changes to the average N value or the
''' combo selection recompute the φ labels, friction-angle entries go through keisan or keisan2 to
''' refresh the Nγ and Nq labels, and the buttons copy those labels into the inputs.
''' </summary>
Public Class Dialog1
    Private Sub OK_Button_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles OK_Button.Click
        '入力チェック
        If Opt_0501.Checked Then
            ' Val returns 0 for empty or non-numeric text, so a blank entry fails this check just
            ' like a zero or negative weight. The dialog then stays open and csji is left
            ' unchanged.
            If Val(Txt_0501.Text) < 0.0001 Then
                MessageBox.Show("単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If   '単位体積重量チェック
        Else
            ' Only the box of the selected soil type is checked, since that is the only one saved
            ' below.
            If Val(Txt_0511.Text) < 0.0001 Then
                MessageBox.Show("単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If   '単位体積重量チェック
        End If

        If Opt_0501.Checked = True Then
            csji.Tp = 0
        Else
            csji.Tp = 1  '粘性土
        End If
        ' Tp was just set from the radio button, so this picks the same box the check above
        ' validated.
        If csji.Tp = 0 Then
            csji.jyuuryou = Val(Txt_0501.Text)   '単位体積重量
        Else
            csji.jyuuryou = Val(Txt_0511.Text)   '単位体積重量
        End If


        csji.keisuu = Val(Txt_0509.Text)   '形状係数β
        ' CInt rounds the parsed value, so an entry of 12.6 is stored as 13 and a fractional N
        ' value is not kept.
        csji.enuti = CInt(Val(Txt_0502.Text))   '平均N値
        csji.n_masatu = Val(Txt_0503.Text)    '港湾基準
        csji.keisuu_nr = Val(Txt_0504.Text)   'Nγ
        csji.keisuu_nq = Val(Txt_0505.Text)   'Nq

        csji.n_masatu2 = Val(Txt_0506.Text)    '漁港基準
        csji.keisuu_nr2 = Val(Txt_0507.Text)   'Nγ
        csji.keisuu_nq2 = Val(Txt_0508.Text)   'Nq

        csji.nentyaku = Val(Txt_0512.Text)     '粘着力Co
        csji.n_koubai = Val(Txt_0513.Text)    '粘着勾配K
        csji.masatu = Val(Txt_0510.Text)    '静止摩擦係数µ
        csji.masatu_UK = Val(Txt_0514.Text)    '静止摩擦係数µ（ｂ黒豪と掛け算するもの）

        If Opt_0503.Checked = True Then
            csji.Kt = 0
        Else
            csji.Kt = 1
        End If
        If Opt_0506.Checked Then
            csji.Tp1_sw = 0
        Else
            csji.Tp1_sw = 1
        End If

        ' This is stored as the zero-based combo index, which Load puts back directly, so the item
        ' order of Cmb_0501 must stay in step with the cases in the φ formulas.
        csji.ns = Cmb_0501.SelectedIndex

        If Chk_0501.Checked = False Then
            csji.katu_B = 0
        Else
            csji.katu_B = 1
        End If

        ' Setting DialogResult before Close lets the caller of ShowDialog see OK. Cancel does the
        ' same with Cancel and writes nothing to csji.
        Me.DialogResult = DialogResult.OK

        'Closeすると「Me」が消える。
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click( _
        ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles Cancel_Button.Click

        Me.DialogResult = DialogResult.Cancel

        'Closeすると「Me」が消える。
        Me.Close()

    End Sub
    Private Sub Opt_0501_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_0501.CheckedChanged, Opt_0502.CheckedChanged
        If Opt_0501.Checked Then
            Gpb_0501.Visible = True
            Gpb_0504.Visible = True
            Gpb_0505.Visible = False
            Gpb_0506.Visible = False
            ' Both boxes hold the same unit weight, and the value is copied into the box now
            ' shown, so switching soil type keeps what was typed.
            Txt_0501.Text = Txt_0511.Text
        Else
            Gpb_0501.Visible = False
            Gpb_0504.Visible = False
            Gpb_0505.Visible = True
            Gpb_0506.Visible = True
            Txt_0511.Text = Txt_0501.Text
        End If

    End Sub
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' These lines run after InitializeComponent, so these positions and this size override the
        ' designer's values.
        Gpb_0505.Location = New Point(12, 90)
        Gpb_0506.Location = New Point(12, 204)
        Me.Size = New System.Drawing.Size(395, 613)
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub Dialog1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ''支持層タイプ
        If csji.Tp = 0 Then
            ' Checking a radio button here fires Opt_0501_CheckedChanged, which copies text
            ' between the unit-weight boxes before they are filled. The two Format lines below
            ' then overwrite both boxes with jyuuryou.
            Opt_0501.Checked = True
        Else
            Opt_0502.Checked = True
        End If

        ''砂質土地盤（単位体積重量、平均N値)
        Txt_0501.Text = Format(csji.jyuuryou, "###0.000")
        Txt_0509.Text = Format(csji.keisuu, "###0.000")
        ' enuti is an integer, so 15 shows as 15.000. Setting this text also fires
        ' Txt_0502_TextChanged, which fills the φ labels.
        Txt_0502.Text = Format(csji.enuti, "###0.000")
        Txt_0503.Text = Format(csji.n_masatu, "###0.000")
        Txt_0504.Text = Format(csji.keisuu_nr, "###0.000")
        Txt_0505.Text = Format(csji.keisuu_nq, "###0.000")

        Txt_0506.Text = Format(csji.n_masatu2, "###0.000")
        Txt_0507.Text = Format(csji.keisuu_nr2, "###0.000")
        Txt_0508.Text = Format(csji.keisuu_nq2, "###0.000")
        '粘性土地盤
        Txt_0512.Text = Format(csji.nentyaku, "###0.000")    '粘着力
        Txt_0513.Text = Format(csji.n_koubai, "###0.000")   '粘着勾配
        Txt_0511.Text = Format(csji.jyuuryou, "###0.000")   '単位体積重量

        '滑動検討における静止摩擦係数µ
        Txt_0510.Text = Format(csji.masatu, "###0.000")    '静止摩擦係数µ
        '滑動検討における静止摩擦係数µ　（’黒豪と掛け算する静止摩擦係数µ
        Txt_0514.Text = Format(csji.masatu_UK, "###0.000")    '静止摩擦係数µ
        ''滑動検討における静止摩擦係数µ　'Opt

        If csji.Kt = 0 Then
            Opt_0503.Checked = True
        Else
            Opt_0504.Checked = True
        End If
        '滑動検討において
        '滑動検討に使用する関係式   'Optボタン
        If csji.Tp1_sw = 0 Then
            Opt_0506.Checked = True
            Txt_0514.Enabled = True
        Else
            Opt_0505.Checked = True
            Txt_0514.Enabled = False
        End If

        ''砂質土地盤　φの求め方
        Cmb_0501.SelectedIndex = csji.ns  '先頭が0(comboBoxの選択項目のインデックスの初期値)

        ''滑動の検討において、支持面が傾斜する場合の改良幅Bを斜長長さとする。 　’Chk
        If csji.katu_B = 0 Then
            Chk_0501.Checked = False
        Else
            Chk_0501.Checked = True
        End If

        '標準貫入試験から求めるので、変更NG---------------------------------
        If cinf.kijyun = 1 Then
            ' kijyun 1 locks one group box and kijyun 0 locks the other, while any other value
            ' leaves both editable.
            Gpb_0502.Enabled = False
        End If
        '固定値（漁港基準）-------------------------------------------
        If cinf.kijyun = 0 Then
            Gpb_0503.Enabled = False
        End If
        'ラジオボタン（入力値）-----------------------------------------
        If csji.Kt = 0 Then
            ' This mirrors Opt_0503_CheckedChanged, because setting Checked above fires that
            ' handler only when the state actually changes.
            Txt_0510.Enabled = True
        Else
            Txt_0510.Enabled = False
        End If
    End Sub

    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub Txt_0502_TextChanged(sender As Object, e As EventArgs) Handles Txt_0506.TextChanged, Txt_0507.TextChanged, Txt_0508.TextChanged, Txt_0503.TextChanged, Txt_0504.TextChanged, Txt_0505.TextChanged, Txt_0502.TextChanged
        Dim enp As Double
        Dim en As Double
        Dim enq As Double
        ' One handler serves seven boxes, but only Txt_0502, Txt_0503 and Txt_0506 lead to a
        ' recalculation. Edits to the other four change no label.
        If sender Is Txt_0502 Then
            ' A negative N value leaves the labels as they were, which also keeps a negative
            ' argument away from Math.Sqrt.
            If 0 > Val(Txt_0502.Text) Then      'Text
                Exit Sub
            End If
            Select Case Cmb_0501.SelectedIndex
                Case 0
                    ' For example, N = 12 gives sqrt(144) + 15 = 27, which is shown as 27.00 after
                    ' the appended zero.
                    enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 15   '内部摩擦角＝
                Case 1
                    enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 20  '内部摩擦角＝
                Case 2
                    enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 25  '内部摩擦角＝
                Case 3
                    enp = Math.Sqrt(20 * Val(Txt_0502.Text)) + 15  '内部摩擦角＝
                Case 4
                    enp = Math.Sqrt(15 * Val(Txt_0502.Text)) + 15  '内部摩擦角＝
                Case 5
                    ' Index 5, and any index not listed here such as -1 with nothing selected,
                    ' leaves φ at its default of 0.
                    enp = 0  '内部摩擦角＝
            End Select
            'ラベル
            Lbl_0501.Text = Format(enp, "##0.0") + "0"   'φ
            Lbl_0504.Text = Format(enp, "##0.0") + "0"   'φ
        ElseIf (sender Is Txt_0503) Then
            en = Val(Txt_0503.Text)
            ' keisan is given the angle from Txt_0503, and the values left in enp and enq
            ' afterwards are shown. enp goes in holding its default of 0.
            keisan(en, enp, enq)
            Lbl_0502.Text = Format(enp, "##0.00")   'Nγ
            Lbl_0503.Text = Format(enq, "##0.00")   'Nq
        ElseIf (sender Is Txt_0506) Then
            en = Val(Txt_0506.Text)
            ' This works the same way for the second set of inputs, through keisan2 and the second
            ' pair of labels.
            keisan2(en, enp, enq)
            Lbl_0505.Text = Format(enp, "##0.00")   'Nγ
            Lbl_0506.Text = Format(enq, "##0.00")   'Nq

        End If

    End Sub

    Private Sub Cmb_0501_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_0501.SelectedIndexChanged
        Dim enp As Double
        ' These are the same formulas as the Txt_0502 branch, so a change to one set must be made
        ' to the other, or the labels will depend on which control changed last.
        If 0 > Val(Txt_0502.Text) Then   'Text
            Exit Sub
        End If
        Select Case Cmb_0501.SelectedIndex
            Case 0
                enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 15   '内部摩擦角＝
            Case 1
                enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 20  '内部摩擦角＝
            Case 2
                enp = Math.Sqrt(12 * Val(Txt_0502.Text)) + 25  '内部摩擦角＝
            Case 3
                enp = Math.Sqrt(20 * Val(Txt_0502.Text)) + 15  '内部摩擦角＝
            Case 4
                enp = Math.Sqrt(15 * Val(Txt_0502.Text)) + 15   '内部摩擦角＝
            Case 5
                enp = 0  '内部摩擦角＝
        End Select
        'ラベル
        Lbl_0501.Text = Format(enp, "##0.0") + "0"   'φ
        Lbl_0504.Text = Format(enp, "##0.0") + "0"   'φ

    End Sub

    Private Sub Btn_0501_Click(sender As Object, e As EventArgs) Handles Btn_0501.Click, Btn_0502.Click, Btn_0503.Click, Btn_0504.Click, Btn_0505.Click, Btn_0506.Click

        If sender Is Btn_0501 Then
            ' Appending a zero turns the label's two decimals into the three used by the text
            ' boxes, so 27.00 becomes 27.000. The new text fires the TextChanged handler, so
            ' copying φ into Txt_0503 also refreshes Nγ and Nq.
            Txt_0503.Text = Lbl_0501.Text + "0"
        End If
        If sender Is Btn_0502 Then
            Txt_0504.Text = Lbl_0502.Text + "0"
        End If
        If sender Is Btn_0503 Then
            Txt_0505.Text = Lbl_0503.Text + "0"
        End If

        If sender Is Btn_0504 Then
            Txt_0506.Text = Lbl_0504.Text + "0"
        End If
        If sender Is Btn_0505 Then
            Txt_0507.Text = Lbl_0505.Text + "0"
        End If
        If sender Is Btn_0506 Then
            Txt_0508.Text = Lbl_0506.Text + "0"
        End If
    End Sub

    Private Sub Txt_0501_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0505.MouseDown, Txt_0506.MouseDown, Txt_0507.MouseDown, Txt_0508.MouseDown, Txt_0503.MouseDown, Txt_0504.MouseDown, Txt_0502.MouseDown, Txt_0501.MouseDown, Txt_0509.MouseDown, Txt_0510.MouseDown, Txt_0511.MouseDown, Txt_0512.MouseDown, Txt_0513.MouseDown, Txt_0514.MouseDown
        Dim Txt1 As TextBox
        Txt1 = sender
        ' Select_Mode makes only the first click after entering a box select all of its text, so
        ' later clicks can place the caret. LostFocus clears the flag.
        If Select_Mode = False Then
            Txt1.SelectionStart = 0
            Txt1.SelectionLength = Txt1.Text.Length
            Select_Mode = True
        End If
        'テキストボックスクリック処理
    End Sub

    Private Sub Txt_0501_LostFocus(sender As Object, e As EventArgs) Handles Txt_0505.LostFocus, Txt_0506.LostFocus, Txt_0507.LostFocus, Txt_0508.LostFocus, Txt_0503.LostFocus, Txt_0504.LostFocus, Txt_0502.LostFocus, Txt_0501.LostFocus, Txt_0509.LostFocus, Txt_0510.LostFocus, Txt_0511.LostFocus, Txt_0512.LostFocus, Txt_0513.LostFocus, Txt_0514.LostFocus
        Dim Txt1 As TextBox
        Txt1 = sender
        'テキストボックスのフォーカスアウト処理
        Txt1.Text = Format(Val(Txt1.Text), "0.000")
        Select_Mode = False

    End Sub


    Private Sub Opt_0503_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_0503.CheckedChanged, Opt_0504.CheckedChanged
        ' Txt_0510 is editable only while Opt_0503 is chosen, which matches Kt 0 as saved on OK.
        If Opt_0503.Checked Then
            Txt_0510.Enabled = True
        Else
            Txt_0510.Enabled = False
        End If
    End Sub

    Private Sub Opt_0505_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_0505.CheckedChanged, Opt_0506.CheckedChanged
        ' Txt_0514 is editable only while Opt_0506 is chosen, which matches Tp1_sw 0 as saved on
        ' OK.
        If Opt_0505.Checked Then
            Txt_0514.Enabled = False
        Else
            Txt_0514.Enabled = True
        End If
    End Sub

    Private Sub Txt_0501_TextChanged(sender As Object, e As EventArgs) Handles Txt_0501.TextChanged

    End Sub
End Class
