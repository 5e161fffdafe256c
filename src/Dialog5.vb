''' <summary>
''' Dialog for creating or editing one block polygon, cbdy.bl(body_no). It holds a name, three
''' weights, a G point and up to 100 outline points entered in a grid, and shows a preview drawn
''' into a bitmap. blk_sw, set at construction, picks the mode: 0 starts blank, and any other value
''' loads the existing block. Load fills the shared pnt/pnts buffer, and grid edits rewrite that
''' buffer and redraw through myPainting, which relies on pic_scl to fit the view. OK validates the
''' input and writes the points back in an order decided at the lowest point. It then either calls
''' blk_mid_pnt or shifts bx/by by how far Gx/Gy moved since Load.
''' </summary>
Public Class Dialog5
    ''' <summary>
    ''' 0 means a new block; any other value edits the existing block at body_no.
    ''' </summary>
    Public blk_sw As Integer
    Dim bmap As Bitmap
    ''' <summary>
    ''' Gx/Gy of the block as read at Load, so OK can shift bx/by by the same amount the user moved
    ''' the G point.
    ''' </summary>
    Dim org_Gx, org_Gy As Double

    Public Sub New(ByVal Value As Integer)

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        blk_sw = Value
        ' The bitmap matches the picture box size; handlers draw into it through
        ' Graphics.FromImage and then refresh, so the preview survives repaints.
        bmap = New Bitmap(Pic_001.Size.Width, Pic_001.Size.Height)
        Pic_001.Image = bmap
    End Sub
    Private Sub OK_Button_Click(sender As System.Object, e As System.EventArgs) Handles OK_Button.Click
        ' 1 = a weight box failed and mg names it, 2 = fewer than three points, 0 = all checks
        ' passed; it starts at 1 so only the final Else clears it.
        Dim surePassFlag As Integer = 1
        Dim mg As String = ""

        'データチェック
        With Me
            ' Val returns 0 for empty or non-numeric text, so those fail together with zero;
            ' negative values pass because of Abs.
            If System.Math.Abs(Val(.Txt_002.Text)) <= 0.0 Then
                mg = "飽和重量"
            ElseIf System.Math.Abs(Val(.Txt_003.Text)) <= 0.0 Then
                mg = "湿潤重量"
            ElseIf System.Math.Abs(Val(.Txt_004.Text)) <= 0.0 Then
                mg = "水中重量"
            ElseIf pnts < 3 Then
                surePassFlag = 2
            Else
                surePassFlag = 0
            End If
        End With

        If surePassFlag = 1 Then
            MessageBox.Show(mg & "の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        ElseIf surePassFlag = 2 Then
            MessageBox.Show("ブロックの構成点は3点以上必要です。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        'データの格納（ブロック設定）
        cbdy.bl(body_no).b.Np = pnts            '構成点数
        cbdy.bl(body_no).b.Nm = Trim(Txt_001.Text)
        ' The boxes map out of order (Txt_002 to wt(2), Txt_003 to wt(0), Txt_004 to wt(1)); Load
        ' uses the same mapping in reverse, so both must change together.
        cbdy.bl(body_no).b.wt(2) = Val(Txt_002.Text)
        cbdy.bl(body_no).b.wt(0) = Val(Txt_003.Text)
        cbdy.bl(body_no).b.wt(1) = Val(Txt_004.Text)
        cbdy.bl(body_no).b.Gx = Val(Txt_005.Text)
        cbdy.bl(body_no).b.Gy = Val(Txt_006.Text)

        Dim i, cp, flg As Integer
        Dim minY, x1, y1, x2, y2, x3, y3 As Double
        Dim a1, a2 As Double

        '座標点を時計回りに並べ替え
        minY = 999999.9 '初期値
        ' cp ends at the first point with the smallest y; ties keep the earliest index because the
        ' compare is strict.
        For i = 0 To pnts - 1
            If pnt(i).y < minY Then
                minY = pnt(i).y
                cp = i
            End If
        Next
        x1 = pnt(cp).x
        y1 = pnt(cp).y
        ' Neighbours wrap around: the next point after the last is point 0, and the point before
        ' point 0 is the last.
        If cp = pnts - 1 Then
            x2 = pnt(0).x
            y2 = pnt(0).y
        Else
            x2 = pnt(cp + 1).x
            y2 = pnt(cp + 1).y
        End If
        If cp = 0 Then
            x3 = pnt(pnts - 1).x
            y3 = pnt(pnts - 1).y
        Else
            x3 = pnt(cp - 1).x
            y3 = pnt(cp - 1).y
        End If
        ' The y difference is passed first, so each angle is that of (dy, dx). Example: points
        ' (0,0),(0,1),(1,1),(1,0) give cp=0, a1 = funAtn2(1,0) = 0 and a2 = funAtn2(0,1) = PAI/2,
        ' so a1 < a2 and the points are copied unchanged.
        a1 = funAtn2(y2 - y1, x2 - x1)
        a2 = funAtn2(y3 - y1, x3 - x1)
        If a1 < a2 Then
            ' The block holds 118 slots; every slot past pnts is filled with 9999.
            For i = 0 To 117
                If i < pnts Then
                    cbdy.bl(body_no).b.x(i) = pnt(i).x
                    cbdy.bl(body_no).b.y(i) = pnt(i).y
                Else
                    cbdy.bl(body_no).b.x(i) = 9999
                    cbdy.bl(body_no).b.y(i) = 9999
                End If
            Next
        Else
            ' The reverse branch keeps point 0 first, then writes pnt(pnts-1) down to pnt(1) into
            ' slots 1 upward; pnts=4 gives the stored order 0,3,2,1. Slots at i >= pnts get 9999
            ' as the loop passes them.
            flg = 1
            cbdy.bl(body_no).b.x(0) = pnt(0).x
            cbdy.bl(body_no).b.y(0) = pnt(0).y
            For i = 117 To 1 Step -1
                If i < pnts Then
                    cbdy.bl(body_no).b.x(flg) = pnt(i).x
                    cbdy.bl(body_no).b.y(flg) = pnt(i).y
                    flg = flg + 1
                Else
                    cbdy.bl(body_no).b.x(i) = 9999
                    cbdy.bl(body_no).b.y(i) = 9999
                End If
            Next
        End If

        ' The shape code is set to 0 on every save, new or edited.
        cbdy.bl(body_no).a.Tp = 0      '形状コードを設定
        If blk_sw = 0 Then
            '初期設定
            Blk_Name(body_no) = body_no
        End If
        ' For a new block the centre comes from blk_mid_pnt. When editing, bx/by move by the same
        ' delta as the G point: Gx changed from 2.000 to 3.500 adds 1.5 to bx.
        If blk_sw = 0 Then
            'ブロック中心位置の計算
            blk_mid_pnt(body_no)
        Else
            cbdy.bl(body_no).b.bx = cbdy.bl(body_no).b.bx + (cbdy.bl(body_no).b.Gx - org_Gx)       '全体計算時の座標点（変更以前の座標点）
            cbdy.bl(body_no).b.by = cbdy.bl(body_no).b.by + (cbdy.bl(body_no).b.Gy - org_Gy)
        End If

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub
    Private Sub Cancel_Button_Click(sender As System.Object, e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer

        '前データ破棄
        For i = 0 To 99
            ' Clears the shared buffer so points from an earlier use of the dialog are not drawn
            ' or saved.
            pnt(i).x = 0.0#
            pnt(i).y = 0.0#
        Next
        pnts = 0

        '表示
        If blk_sw = 0 Then '新規作成時
            Txt_001.Text = ""        '表示位置
            Txt_002.Text = "0.000"
            Txt_003.Text = "0.000"
            Txt_004.Text = "0.000"
            Txt_005.Text = "0.000"
            Txt_006.Text = "0.000"
            ' A new block starts with one grid row of zeros; OK still demands at least three
            ' points.
            pnts = 1
        Else
            ' Edit mode copies the block's Np points; the rest of the 100 entries are zeroed.
            pnts = cbdy.bl(body_no).b.Np
            Txt_001.Text = cbdy.bl(body_no).b.Nm
            Txt_002.Text = Format(cbdy.bl(body_no).b.wt(2), "###0.000")
            Txt_003.Text = Format(cbdy.bl(body_no).b.wt(0), "###0.000")
            Txt_004.Text = Format(cbdy.bl(body_no).b.wt(1), "###0.000")
            Txt_005.Text = Format(cbdy.bl(body_no).b.Gx, "###0.000")
            Txt_006.Text = Format(cbdy.bl(body_no).b.Gy, "###0.000")

            'ブロック座標点格納
            For i = 0 To 99
                If i < pnts Then
                    pnt(i).x = cbdy.bl(body_no).b.x(i)
                    pnt(i).y = cbdy.bl(body_no).b.y(i)
                Else
                    pnt(i).x = 0
                    pnt(i).y = 0
                End If
            Next

        End If

        '座標点表示用グリッド
        AeC_GRID1.BorderStyle = 0
        AeC_GRID1.AEC_LineMenuFlag = True
        AeC_GRID1.Set_GridofRowCount_TxtAll(2)
        AeC_GRID1.Columns(0).HeaderText = "X座標(m)"
        AeC_GRID1.Columns(1).HeaderText = "Y座標(m)"
        '座標点表示用グリッドのヘッダー設定
        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersHeight = 30
        For i = 0 To AeC_GRID1.ColumnCount - 1
            AeC_GRID1.Columns(i).Width = 104
        Next
        AeC_GRID1.RowCount = 100
        For i = 0 To AeC_GRID1.RowCount - 1
            AeC_GRID1.Rows(i).Height = 20
        Next

        AeC_GRID1.RowHeadersWidth = 60

        AeC_GRID1.BorderStyle = 0
        ' Width fits the row headers plus each 104-wide column, with 18 extra.
        AeC_GRID1.Width = AeC_GRID1.RowHeadersWidth + AeC_GRID1.ColumnCount * 104 + 18

        AeC_GRID1.Set_KetaMoji(0, "#0.000", True)
        AeC_GRID1.Set_KetaMoji(1, "#0.000", True)
        AeC_GRID1.AEC_LineNoFlag = True    '行番号
        AeC_GRID1.AEC_EnterFlg = True

        ' Sets and then deselects the first cell so nothing starts highlighted; any exception here
        ' is ignored.
        Try
            AeC_GRID1.CurrentCell = AeC_GRID1.Item(0, 0)
            AeC_GRID1.CurrentCell.Selected = False
            AeC_GRID1.CurrentRow.Selected = False
        Catch ex As Exception
        End Try

        ' Row headers are numbered from 1; only the first pnts rows get values, and AEC_RowCount
        ' is told that count.
        For i = 0 To pnts - 1
            AeC_GRID1.Rows(i).HeaderCell.Value = CStr(i + 1)
            AeC_GRID1.Rows(i).Cells(0).Value = Format(pnt(i).x, "###0.000")
            AeC_GRID1.Rows(i).Cells(1).Value = Format(pnt(i).y, "###0.000")
        Next
        AeC_GRID1.AEC_RowCount = pnts


        ' Captured after loading, so OK measures the G point change from the values shown at open;
        ' new mode reads the current block too.
        org_Gx = cbdy.bl(body_no).b.Gx
        org_Gy = cbdy.bl(body_no).b.Gy

    End Sub

    ''' <summary>
    ''' Rereads every AEC_RowCount row without checking for blanks, then redraws the preview.
    ''' </summary>
    Private Sub AeC_GRID1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID1.CellEndEdit
        Dim g As System.Drawing.Graphics

        'データ格納
        For i As Integer = 0 To AeC_GRID1.AEC_RowCount - 1
            pnt(i).x = Val(AeC_GRID1.Rows(i).Cells(0).Value)
            pnt(i).y = Val(AeC_GRID1.Rows(i).Cells(1).Value)
        Next
        pnts = AeC_GRID1.AEC_RowCount

        '表示
        g = Graphics.FromImage(Pic_001.Image)
        myPainting(g)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Clears to black and draws each edge from point i-1 to i in white, labelling the start point
    ''' with its 1-based number. On the last pass it also closes the outline back to point 0 and
    ''' labels the last point. With pnts=1 the loop does not run, so only the clear happens.
    ''' </summary>
    Private Sub myPainting(ByVal g As Graphics)

        g.Clear(System.Drawing.Color.Black)
        Dim i, x1, y1, x2, y2 As Integer
        Dim num As String
        Dim scl, px, py As Double
        Dim b As System.Drawing.SolidBrush = New SolidBrush(Color.Lime)
        Dim font As New System.Drawing.Font("Arial", 9)

        '座標の変換処理
        pic_scl(scl, px, py)

        For i = 1 To pnts - 1

            '画面表示座標に変換する
            x1 = CInt((pnt(i - 1).x - px) * scl)
            ' The 520 term flips y so larger values draw higher; it matches ysize in pic_scl.
            y1 = CInt(520 - (pnt(i - 1).y - py) * scl)
            x2 = CInt((pnt(i).x - px) * scl)
            y2 = CInt(520 - (pnt(i).y - py) * scl)
            g.DrawLine(Pens.White, x1, y1, x2, y2)

            '点の座標番号を表示
            num = Format(i, "##0")
            g.DrawString(num, font, b, x1 - 14, y1 - 7)

            If i = pnts - 1 Then
                '最初と最後の点を線で結ぶ
                x1 = CInt((pnt(i).x - px) * scl)
                y1 = CInt(520 - (pnt(i).y - py) * scl)
                x2 = CInt((pnt(0).x - px) * scl)
                y2 = CInt(520 - (pnt(0).y - py) * scl)
                g.DrawLine(Pens.White, x1, y1, x2, y2)

                '点の座標番号を表示
                num = Format(i + 1, "##0")
                g.DrawString(num, font, b, x1 - 14, y1 - 7)

            End If
        Next
        b.Dispose() : font.Dispose()

        Pic_001.Refresh()
    End Sub
    ''' <summary>
    ''' Returns a scale and the world coordinates of the lower-left corner of a 420x520 view centred
    ''' on the points' bounding box. Example: x from 0 to 10 and y from 0 to 20 give centre (5,10)
    ''' and scl = 0.8*min(42,26) = 20.8, then px = 5-210/20.8 ≈ -5.096 and py = 10-260/20.8 = -2.5.
    ''' </summary>
    Private Sub pic_scl(ByRef scl As Double, ByRef px As Double, ByRef py As Double)
        Dim xsize, ysize As Integer
        Dim pdxmin, pdxmax, pdymin, pdymax As Double
        Dim xz, yz, scl_x, scl_y As Double

        ysize = 520
        xsize = 420

        pdxmax = pnt(0).x
        pdxmin = pnt(0).x
        pdymax = pnt(0).y
        pdymin = pnt(0).y
        For i As Integer = 1 To pnts - 1
            If pdxmax < pnt(i).x Then pdxmax = pnt(i).x
            If pdxmin > pnt(i).x Then pdxmin = pnt(i).x
            If pdymax < pnt(i).y Then pdymax = pnt(i).y
            If pdymin > pnt(i).y Then pdymin = pnt(i).y
        Next

        xz = pdxmax - pdxmin
        yz = pdymax - pdymin
        px = pdxmin + xz / 2.0#
        py = pdymin + yz / 2.0#


        ' A zero extent, as with one point or all points on a line, becomes 1 so the divisions
        ' below stay finite.
        If xz <= 0.0 Then xz = 1
        If yz <= 0.0 Then yz = 1

        scl_x = xsize / xz
        scl_y = ysize / yz

        If scl_x < scl_y Then
            scl = scl_x * 0.8
        Else
            scl = scl_y * 0.8
        End If
        ' At least one pixel per unit; a polygon wider than the view at that scale draws past the
        ' edges.
        If scl < 1 Then scl = 1

        pdxmin = px - (xsize / 2.0#) / scl
        pdymin = py - (ysize / 2.0#) / scl
        pdxmax = px + (xsize / 2.0#) / scl
        pdymax = py + (ysize / 2.0#) / scl
        px = pdxmin
        py = pdymin

    End Sub

    ''' <summary>
    ''' Counts the leading complete rows, stopping at the first row with either cell empty. It
    ''' reloads and redraws only when that count differs from pnts, so changed values in existing
    ''' rows are left to CellEndEdit.
    ''' </summary>
    Private Sub AeC_GRID1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles AeC_GRID1.CellValueChanged
        Dim i, j As Integer
        Dim g As System.Drawing.Graphics

        If AeC_GRID1.AEC_RowCount <= 0 Then
            Exit Sub
        End If
        j = 0
        For i = 0 To AeC_GRID1.RowCount - 1
            If AeC_GRID1.Rows(i).Cells(0).Value = "" Or AeC_GRID1.Rows(i).Cells(1).Value = "" Then
                Exit For
            End If
            j = j + 1
        Next
        If pnts <> j Then
            For i = 0 To j - 1
                pnt(i).x = Val(AeC_GRID1.Rows(i).Cells(0).Value)
                pnt(i).y = Val(AeC_GRID1.Rows(i).Cells(1).Value)
            Next
            pnts = j

            g = Graphics.FromImage(Pic_001.Image)
            myPainting(g)
            g.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' First drawing, once Load has filled pnt and the form is visible.
    ''' </summary>
    Private Sub Dialog5_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim g As System.Drawing.Graphics
        g = Graphics.FromImage(Pic_001.Image)
        myPainting(g)
        g.Dispose()
    End Sub
    ''' <summary>
    ''' Select_Mode makes only the first click select the whole text; later clicks place the caret
    ''' until LostFocus resets the flag.
    ''' </summary>
    Private Sub Txt_001_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_001.MouseDown, Txt_002.MouseDown, Txt_003.MouseDown, Txt_004.MouseDown, Txt_005.MouseDown, Txt_006.MouseDown
        With DirectCast(sender, TextBox)


            If Not Select_Mode Then
                .SelectionStart = 0
                .SelectionLength = .Text.Length
                Select_Mode = True
            End If
        End With
    End Sub
    Private Sub Txt_002_LostFocus(sender As Object, e As EventArgs) Handles Txt_002.LostFocus, Txt_003.LostFocus, Txt_004.LostFocus, Txt_005.LostFocus, Txt_006.LostFocus

        With DirectCast(sender, TextBox)
            ' Reformats to three decimals; non-numeric text becomes 0.000 through Val.
            .Text = Format(Val(.Text), "0.000")
        End With
        Select_Mode = False
    End Sub
    Private Sub Txt_001_LostFocus(sender As Object, e As EventArgs) Handles Txt_001.LostFocus
        Select_Mode = False
    End Sub
    ''' <summary>
    ''' Returns the angle of the point (x, y): Atan of the smaller-over-larger ratio, shifted by PAI
    ''' when that point lies in the negative half. If both values are within 0.001 it shows a
    ''' message and returns -100.
    ''' </summary>
    Function funAtn2(x As Double, y As Double) As Double
        'arctan(y/x)
        Dim Angle As Double

        If Math.Abs(x) <= 0.001 And Math.Abs(y) <= 0.001 Then
            MessageBox.Show("in Function funAtn2 データが不正か座標が近すぎます。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return -100
        End If

        ' Dividing by the larger magnitude keeps the ratio within ±1 and avoids dividing by a
        ' near-zero value.
        If Math.Abs(x) >= Math.Abs(y) Then
            Angle = Math.Atan(y / x)
            If x < 0.0 Then
                If Angle <= 0.0 Then
                    Angle = Angle + PAI
                Else
                    Angle = Angle - PAI
                End If
            End If
        Else
            Angle = Math.Atan(x / y)
            ' For steep vectors the angle is PAI/2 minus Atan of the inverse ratio.
            Angle = PAI / 2.0 - Angle
            If y < 0.0 Then
                If Angle <= 0.0 Then
                    Angle = Angle + PAI
                Else
                    Angle = Angle - PAI
                End If
            End If
        End If

        Return Angle

    End Function
    Private Sub GroupBox3_Enter(sender As Object, e As EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub Txt_002_TextChanged(sender As Object, e As EventArgs) Handles Txt_002.TextChanged

    End Sub

    Private Sub Txt_005_TextChanged(sender As Object, e As EventArgs) Handles Txt_005.TextChanged

    End Sub

    Private Sub Pic_001_Click(sender As Object, e As EventArgs) Handles Pic_001.Click

    End Sub
End Class
