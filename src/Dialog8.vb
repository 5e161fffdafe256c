' Lets the user edit a stack of ground layers and the settings of a rectangular body, then writes
' them into the shared cbdy, ckjb, d_pnt and cdjk structures. Dialog8_Load fills the grid from the
' slots 0–19 of cbdy.bl whose Tp is 6 or 7, taken in index order, and fills the text boxes from
' ckjb. OK_Button_Click first validates the grid and the text boxes. It then writes row i back
' into a slot, builds each layer's four-corner outline, clears surplus layer slots and updates the
' d_pnt boundary points. Both methods walk the slots in index order, so a grid row keeps its slot
' between opening the dialog and pressing OK. funAtn2 supplies the edge angles used to order each
' outline's vertices.
Option Strict Off
Option Explicit On
Public Class Dialog8
    ''' <summary>
    ''' Set for each grid row in OK_Button_Click: 1 when the row reuses a slot whose Tp was already
    ''' 6 or 7, 0 when it takes a free slot whose Tp was -1. Only a 0 triggers the first blk_mid_pnt
    ''' call for that row.
    ''' </summary>
    Public blk_sw As Integer

    ''' <summary>
    ''' Works in three stages. First it rejects bad input with a message box and returns before
    ''' anything is written. Then it writes each grid row into a cbdy.bl slot. Finally it clears
    ''' surplus layer slots and updates d_pnt and cdjk from the lower limits. Rows must be entered
    ''' top-down: neither upper elevation of a row may rise above the row before it.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        Dim i, j As Integer
        Dim kmin As Integer
        Dim y_min As Double
        Dim inf1 As Double
        Dim inf2 As Double
        Dim kaishi As Integer
        Dim p As Integer
        Dim m As Integer
        Dim br As Integer
        Dim blk_cnt As Integer

        Dim k As Integer
        Dim pi, pj, pk, py As Double
        Dim pl, pm As Double
        Dim minY As Double
        Dim tmp_yt As Double
        Dim tmp_yb As Double


        ' These large start values let the first row pass the ordering checks unless its
        ' elevations are close to 99999.9.
        Const Y_MAX As Double = 99999.9
        Const X_MAX As Double = 99999.9

        ' Through the validation loop, y_min and inf2 carry the previous row's upper elevations
        ' from cell 1 and cell 2. inf2 is later reused to hold an angle.
        y_min = Y_MAX : inf2 = X_MAX
        Dim u_cnt As Integer = 0
        ' Counts the slots that hold other kinds of blocks (Tp not 6, 7 or -1). These, plus one
        ' slot per grid row, must fit in the 20 slots.
        For i = 0 To 19
            If cbdy.bl(i).a.Tp <> 6 And cbdy.bl(i).a.Tp <> 7 And cbdy.bl(i).a.Tp <> -1 Then
                u_cnt += 1
            End If
        Next i
        If u_cnt + Me.AeC_GRID1.AEC_RowCount > 20 Then
            MessageBox.Show("ブロックの総数が制限値の20個を越えます。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        '改良幅0は入力できない。
        If Val(Txt_0302.Text) < 0.0001 Then
            MessageBox.Show("改良幅の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        If Val(Txt_0303.Text) > Val(Txt_0304.Text) Then
            MessageBox.Show("陸側の改良体下限標高は海側の下限標高より深く設定する事はできません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        For i = 0 To Me.AeC_GRID1.AEC_RowCount - 1 ' 行数
            ' br starts at 1 and is cleared only when all three weights in cells 3–5 are positive.
            ' Val turns non-numeric text into 0, so a zero, negative or non-numeric weight ends
            ' the handler.
            br = 1
            If Val(Me.AeC_GRID1.Rows(i).Cells(3).Value) <= 0 Then GoTo wt_check
            If Val(Me.AeC_GRID1.Rows(i).Cells(4).Value) <= 0 Then GoTo wt_check
            If Val(Me.AeC_GRID1.Rows(i).Cells(5).Value) <= 0 Then GoTo wt_check
            br = 0
wt_check:
            If br = 1 Then
                MessageBox.Show("単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            ' A row's upper elevation may not exceed the previous row's by more than 0.0001. For
            ' example, after 5.0 / 4.0, a row of 3.0 / 4.0 passes because the land side only stays
            ' equal. A second row of 5.0 / 4.0 passes this check but is then rejected as zero
            ' thickness.
            If (y_min - Val(Me.AeC_GRID1.Rows(i).Cells(1).Value)) < -0.0001 Then
                MessageBox.Show("海側上限標高の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            If (inf2 - Val(Me.AeC_GRID1.Rows(i).Cells(2).Value)) < -0.0001 Then
                MessageBox.Show("陸側上限標高の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Zero thickness means both sides are within 0.0001 of the previous row; only one side
            ' may stay level.
            If ((y_min - Val(Me.AeC_GRID1.Rows(i).Cells(1).Value)) < 0.0001) And ((inf2 - Val(Me.AeC_GRID1.Rows(i).Cells(2).Value)) < 0.0001) Then
                MessageBox.Show("改良土層の厚さがゼロとなっています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

            y_min = Val(Me.AeC_GRID1.Rows(i).Cells(1).Value)
            inf2 = Val(Me.AeC_GRID1.Rows(i).Cells(2).Value)

            ' Each row's top must lie more than 0.0001 above the matching lower limit: Txt_0303
            ' for cell 1 and Txt_0304 for cell 2. This keeps the last layer above those limits.
            If Val(Txt_0303.Text) - Val(Me.AeC_GRID1.Rows(i).Cells(1).Value) > -0.0001 Then    ' 改良体下限に接触
                MessageBox.Show("改良体下限より深い位置の標高入力があります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            ElseIf Val(Txt_0304.Text) - Val(Me.AeC_GRID1.Rows(i).Cells(2).Value) > -0.0001 Then
                MessageBox.Show("改良体下限より深い位置の標高入力があります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        Next

        '改良体の諸元を格納
        ckjb.x = Val(Txt_0301.Text)
        ckjb.b = Val(Txt_0302.Text)
        ckjb.d1 = Val(Txt_0303.Text)
        ckjb.d2 = Val(Txt_0304.Text)

        ckjb.ls = Val(Txt_0305.Text)
        ckjb.ds = Val(Txt_0306.Text)
        ckjb.ll = Val(Txt_0307.Text)
        ckjb.Bl1 = Val(Txt_0308.Text)
        ckjb.Bl2 = Val(Txt_0309.Text)
        ' bs is the width left after subtracting Bl1 and Bl2. Dl is the first row's cell 1 value
        ' less d1 and ds, and it keeps its old value when the grid has no rows.
        ckjb.bs = ckjb.b - (ckjb.Bl1 + ckjb.Bl2)
        If Me.AeC_GRID1.AEC_RowCount > 0 Then
            ckjb.Dl = Val(AeC_GRID1.Rows(0).Cells(1).Value) - ckjb.d1 - ckjb.ds
        End If

        ' Slots are filled in index order: each row takes the next slot that is a layer slot of
        ' type 6 or 7 or a free slot of type -1, which also raises ccnt.blk. kaishi keeps the
        ' scan moving forward so no slot is written twice.
        kaishi = 0
        '各土層に対して
        For i = 0 To Me.AeC_GRID1.AEC_RowCount - 1
            '改良体
            body_no = -1
            ' This scan stops at the first free slot, so a row fills that free slot before any
            ' layer slot that lies beyond it.
            For m = kaishi To 19
                If cbdy.bl(m).a.Tp = 6 Or cbdy.bl(m).a.Tp = 7 Then
                    body_no = m
                    kaishi = m + 1
                    blk_sw = 1
                    Exit For
                End If
                If cbdy.bl(m).a.Tp = -1 Then Exit For
            Next m
            If body_no = -1 Then
                For m = kaishi To 19
                    If cbdy.bl(m).a.Tp = -1 Then
                        ccnt.blk = ccnt.blk + 1
                        body_no = m
                        blk_sw = 0
                        kaishi = m + 1
                        Exit For
                    End If
                Next m
            End If
            '改良体
            pnt(0).y = Val(Me.AeC_GRID1.Rows(i).Cells(1).Value)
            pnt(1).y = Val(Me.AeC_GRID1.Rows(i).Cells(2).Value)
            If i = Me.AeC_GRID1.AEC_RowCount - 1 Then
                pnt(2).y = Val(Txt_0304.Text)
                pnt(3).y = Val(Txt_0303.Text)
            Else
                pnt(2).y = Val(Me.AeC_GRID1.Rows(i + 1).Cells(2).Value)
                pnt(3).y = Val(Me.AeC_GRID1.Rows(i + 1).Cells(1).Value)
            End If

            cbdy.bl(body_no).b.Np = 4
            ' The raw cell value goes in unconverted. The weights are stored as cell 3 → wt(2),
            ' cell 4 → wt(0) and cell 5 → wt(1), the same mapping Dialog8_Load reads back.
            cbdy.bl(body_no).b.Nm = AeC_GRID1.Rows(i).Cells(0).Value
            cbdy.bl(body_no).b.wt(2) = Val(Me.AeC_GRID1.Rows(i).Cells(3).Value)
            cbdy.bl(body_no).b.wt(0) = Val(Me.AeC_GRID1.Rows(i).Cells(4).Value)
            cbdy.bl(body_no).b.wt(1) = Val(Me.AeC_GRID1.Rows(i).Cells(5).Value)

            cbdy.bl(body_no).b.Gx = Val(Txt_0301.Text)
            cbdy.bl(body_no).b.Gy = ckjb.y

            pnt(0).x = 0
            pnt(1).x = Val(Txt_0302.Text)
            pnt(2).x = Val(Txt_0302.Text)
            pnt(3).x = 0
            pnts = 4
            ' Finds the lowest vertex (the first one on a tie, since the test is strict) and its
            ' next and previous neighbours around the outline, wrapping at both ends.
            minY = 999999.9
            For k = 0 To pnts - 1
                If pnt(k).y < minY Then
                    minY = pnt(k).y
                    kmin = k
                End If
            Next k
            pk = pnt(kmin).x : py = pnt(kmin).y
            If kmin = pnts - 1 Then
                pi = pnt(0).x : pj = pnt(0).y
            Else
                pi = pnt(kmin + 1).x : pj = pnt(kmin + 1).y
            End If
            If kmin = 0 Then
                pl = pnt(pnts - 1).x : pm = pnt(pnts - 1).y
            Else
                pl = pnt(kmin - 1).x : pm = pnt(kmin - 1).y
            End If
            ' funAtn2 receives the y difference as its first argument. In the example, the lowest
            ' vertex is (10,1). The next neighbour (0,2) gives funAtn2(1, -10), about -1.47 taking
            ' PAI as π, and the previous neighbour (10,4) gives funAtn2(3, 0) = 0. So the stored
            ' order is kept.
            inf1 = funAtn2(pj - py, pi - pk)
            inf2 = funAtn2(pm - py, pl - pk)
            If inf1 < inf2 Then
                ' Positions from pnts up to 117 are filled with 9999.
                For p = 0 To 117
                    If p < pnts Then
                        cbdy.bl(body_no).b.x(p) = pnt(p).x
                        cbdy.bl(body_no).b.y(p) = pnt(p).y
                    Else
                        cbdy.bl(body_no).b.x(p) = 9999
                        cbdy.bl(body_no).b.y(p) = 9999
                    End If
                Next
            Else
                '反時計回り
                m = 1
                ' The reversed order keeps pnt(0) first and then takes pnt 3, 2 and 1, giving 0,
                ' 3, 2, 1. The same loop writes 9999 into positions 4 to 117.
                cbdy.bl(body_no).b.x(0) = pnt(0).x
                cbdy.bl(body_no).b.y(0) = pnt(0).y
                For p = 117 To 1 Step -1
                    If p < pnts Then
                        cbdy.bl(body_no).b.x(m) = pnt(p).x
                        cbdy.bl(body_no).b.y(m) = pnt(p).y
                        m = m + 1
                    Else
                        cbdy.bl(body_no).b.x(p) = 9999
                        cbdy.bl(body_no).b.y(p) = 9999
                    End If
                Next
            End If

            ' When both the top and bottom edges are level, the layer is stored in a two-value
            ' form: x(0) = width, y(0) = thickness, Gy = bottom elevation, Np 2 and Tp 7, then
            ' blk_point is called. For example, tops 5/5 over 2/2 with width 10 give x(0) = 10,
            ' y(0) = 3 and Gy = 2. Any other shape keeps four vertices with Tp 6.
            If Math.Abs(pnt(0).y - pnt(1).y) < 0.0001 And Math.Abs(pnt(2).y - pnt(3).y) < 0.0001 Then
                cbdy.bl(body_no).b.x(0) = Val(Txt_0302.Text)
                cbdy.bl(body_no).b.y(0) = pnt(0).y - pnt(2).y
                cbdy.bl(body_no).b.Gy = pnt(2).y
                cbdy.bl(body_no).b.x(1) = 9999
                cbdy.bl(body_no).b.y(1) = 9999
                cbdy.bl(body_no).b.x(2) = 9999
                cbdy.bl(body_no).b.y(2) = 9999
                cbdy.bl(body_no).b.x(3) = 9999
                cbdy.bl(body_no).b.y(3) = 9999
                cbdy.bl(body_no).b.Np = 2
                cbdy.bl(body_no).a.Tp = 7
                Call blk_point(body_no)
            Else
                cbdy.bl(body_no).a.Tp = 6
            End If
            Blk_Name(body_no) = body_no
            If blk_sw = 0 Then
                Call blk_mid_pnt(body_no)
            End If

            Dim tmpi As Integer = 0
            ' Rebuilds the four corners from the values just stored. Tp 6 reads y(0)–y(3); Tp 7
            ' reads y(11), y(12), y(13) and y(10). The x coordinates are always reset to 0 and the
            ' width.
            If cbdy.bl(body_no).a.Tp = 6 Then
                pnt(0).y = cbdy.bl(body_no).b.y(0)
                pnt(1).y = cbdy.bl(body_no).b.y(1)
                pnt(2).y = cbdy.bl(body_no).b.y(2)
                pnt(3).y = cbdy.bl(body_no).b.y(3)
                pnt(0).x = 0
                pnt(1).x = Val(Txt_0302.Text)
                pnt(2).x = Val(Txt_0302.Text)
                pnt(3).x = 0
            ElseIf cbdy.bl(body_no).a.Tp = 7 Then

                pnt(0).y = cbdy.bl(body_no).b.y(11)
                pnt(1).y = cbdy.bl(body_no).b.y(12)
                pnt(2).y = cbdy.bl(body_no).b.y(13)
                pnt(3).y = cbdy.bl(body_no).b.y(10)
                pnt(0).x = 0
                pnt(1).x = Val(Txt_0302.Text)
                pnt(2).x = Val(Txt_0302.Text)
                pnt(3).x = 0
            End If
            ' Tp is always 6 or 7 here, so every row passes through this block. The slot is set to
            ' Tp -1, vl, bx, by, Cx, Cy and nt are zeroed, and all 118 coordinates become 9999. It
            ' is then refilled with Np 4 and the rebuilt corners, ordered and checked for level
            ' edges as above. Finally blk_mid_pnt is called, whether the slot was reused or new.
            Select Case cbdy.bl(body_no).a.Tp
                Case 6, 7 '均質土層、改良体を始点の土層とする
                    cbdy.bl(body_no).a.Tp = -1
                    cbdy.bl(body_no).b.vl = 0
                    cbdy.bl(body_no).b.bx = 0
                    cbdy.bl(body_no).b.by = 0
                    cbdy.bl(body_no).b.Cx = 0
                    cbdy.bl(body_no).b.Cy = 0
                    cbdy.bl(body_no).b.nt = 0
                    k = 0
                    For k = 0 To 117
                        cbdy.bl(body_no).b.x(k) = 9999
                        cbdy.bl(body_no).b.y(k) = 9999
                    Next
                    '　他は土層の定義情報と同じ・・・浄化

                    cbdy.bl(body_no).b.Gx = Val(Txt_0301.Text)
                    cbdy.bl(body_no).b.Gy = ckjb.y
                    cbdy.bl(body_no).b.Np = 4
                    '既存土層の頂点を改良体に入れる
                    If tmpi <> 0 Then
                        pnt(3).y = tmp_yt
                        pnt(2).y = tmp_yb
                    End If

                    tmp_yt = pnt(0).y
                    tmp_yb = pnt(1).y

                    tmpi = 1
                    '原点近傍（山側改良土層の場合には右上）を始点とする
                    minY = 999999.9
                    For k = 0 To pnts - 1
                        If pnt(k).y < minY Then
                            minY = pnt(k).y
                            kmin = k
                        End If
                    Next k
                    pk = pnt(kmin).x : py = pnt(kmin).y
                    If kmin = pnts - 1 Then
                        pi = pnt(0).x : pj = pnt(0).y
                    Else
                        pi = pnt(kmin + 1).x : pj = pnt(kmin + 1).y
                    End If
                    If kmin = 0 Then
                        pl = pnt(pnts - 1).x : pm = pnt(pnts - 1).y
                    Else
                        pl = pnt(kmin - 1).x : pm = pnt(kmin - 1).y
                    End If
                    inf1 = funAtn2(pj - py, pi - pk)
                    inf2 = funAtn2(pm - py, pl - pk)
                    If inf1 < inf2 Then
                        For p = 0 To 117
                            If p < pnts Then
                                cbdy.bl(body_no).b.x(p) = pnt(p).x
                                cbdy.bl(body_no).b.y(p) = pnt(p).y
                            Else
                                cbdy.bl(body_no).b.x(p) = 9999
                                cbdy.bl(body_no).b.y(p) = 9999
                            End If
                        Next
                    Else
                        '反時計回り
                        m = 1
                        cbdy.bl(body_no).b.x(0) = pnt(0).x
                        cbdy.bl(body_no).b.y(0) = pnt(0).y
                        For p = 117 To 1 Step -1
                            If p < pnts Then
                                cbdy.bl(body_no).b.x(m) = pnt(p).x
                                cbdy.bl(body_no).b.y(m) = pnt(p).y
                                m = m + 1
                            Else
                                cbdy.bl(body_no).b.x(p) = 9999
                                cbdy.bl(body_no).b.y(p) = 9999
                            End If
                        Next
                    End If

                    If Math.Abs(pnt(0).y - pnt(1).y) < 0.0001 And Math.Abs(pnt(2).y - pnt(3).y) < 0.0001 Then
                        cbdy.bl(body_no).b.x(0) = Val(Txt_0302.Text)
                        cbdy.bl(body_no).b.y(0) = pnt(0).y - pnt(2).y
                        cbdy.bl(body_no).b.Gy = pnt(2).y
                        cbdy.bl(body_no).b.x(1) = 9999
                        cbdy.bl(body_no).b.y(1) = 9999
                        cbdy.bl(body_no).b.x(2) = 9999
                        cbdy.bl(body_no).b.y(2) = 9999
                        cbdy.bl(body_no).b.x(3) = 9999
                        cbdy.bl(body_no).b.y(3) = 9999
                        cbdy.bl(body_no).b.Np = 2
                        cbdy.bl(body_no).a.Tp = 7
                        Call blk_point(body_no)
                    Else
                        cbdy.bl(body_no).a.Tp = 6
                    End If
                    Call blk_mid_pnt(body_no)
            End Select

        Next
        ' Rows fill slots in increasing index without skipping a layer slot, so the first
        ' AEC_RowCount layer slots are the ones just written. Any later one is reset to a free
        ' slot. For example, with 5 layer slots and 3 rows, the 4th and 5th are cleared and
        ' ccnt.blk drops by 2.
        kaishi = 0
        blk_cnt = 0
        For i = 0 To 19
            If cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                blk_cnt = blk_cnt + 1
                If blk_cnt > Me.AeC_GRID1.AEC_RowCount Then
                    cbdy.bl(i).a.Tp = -1
                    cbdy.bl(i).b.Nm = ""
                    cbdy.bl(i).b.Gx = 0
                    cbdy.bl(i).b.Gy = 0
                    cbdy.bl(i).b.vl = 0
                    For p = 0 To 5
                        cbdy.bl(i).b.wt(p) = 0
                    Next p
                    cbdy.bl(i).b.bx = 0
                    cbdy.bl(i).b.by = 0
                    cbdy.bl(i).b.Cx = 0
                    cbdy.bl(i).b.Cy = 0
                    cbdy.bl(i).b.Np = 0
                    cbdy.bl(i).b.nt = 0
                    For p = 0 To 117
                        cbdy.bl(i).b.x(p) = 9999
                        cbdy.bl(i).b.y(p) = 9999
                    Next p
                    bb_blk(i).eizoku = 1
                    bb_blk(i).hendou = 1

                    cken.bl(i) = 0
                    ccnt.blk = ccnt.blk - 1
                End If
            End If
        Next i

        ' Only when at least one layer slot exists, every point of d_pnt(0) is moved to x = ckjb.x
        ' and every point of d_pnt(1) to ckjb.x + ckjb.b. The last point of each also gets its
        ' lower limit. Exit For makes this run at most once.
        For i = 0 To 19
            If cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                If d_pnt(0).Nd > 0 Then
                    For j = 0 To d_pnt(0).Nd - 1
                        d_pnt(0).xd(j) = ckjb.x
                    Next
                    d_pnt(0).yd(d_pnt(0).Nd - 1) = ckjb.d1
                End If
                If d_pnt(1).Nd > 0 Then
                    For j = 0 To d_pnt(1).Nd - 1
                        d_pnt(1).xd(j) = ckjb.x + ckjb.b
                    Next
                    d_pnt(1).yd(d_pnt(1).Nd - 1) = ckjb.d2
                End If
                Exit For
            End If
        Next i
        ' This runs even when no layers exist. The last point of each d_pnt gets the first point's
        ' x and its lower limit: d2 for index 1, d1 for index 0. Then kagen of entry j takes the y
        ' of point j + 1; for example, Nd = 3 gives kagen(0) = yd(1) and kagen(1) = yd(2) = d2.
        If d_pnt(1).Nd > 0 Then
            d_pnt(1).xd(d_pnt(1).Nd - 1) = d_pnt(1).xd(0)
            d_pnt(1).yd(d_pnt(1).Nd - 1) = ckjb.d2
            For j = 0 To d_pnt(1).Nd - 2
                cdjk(1).No(j).kagen = d_pnt(1).yd(j + 1)
            Next
        End If
        If d_pnt(0).Nd > 0 Then
            d_pnt(0).xd(d_pnt(0).Nd - 1) = d_pnt(0).xd(0)
            d_pnt(0).yd(d_pnt(0).Nd - 1) = ckjb.d1
            For j = 0 To d_pnt(0).Nd - 2
                cdjk(0).No(j).kagen = d_pnt(0).yd(j + 1)
            Next
        End If

        ' Redraws the main form's picture from the updated shared data before closing with OK.
        Form1.pic_gm_Paint()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Nothing shared has been written before OK, so cancelling leaves cbdy and ckjb as they were.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets up a grid of 6 columns and 15 rows, then lists each Tp 6/7 slot as one row and copies
    ''' the ckjb values into the text boxes.
    ''' </summary>
    Private Sub Dialog8_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim j As Integer
        Dim i As Integer

        Me.AeC_GRID1.BorderStyle = BorderStyle.None
        AeC_GRID1.AEC_LineMenuFlag = True

        AeC_GRID1.Set_GridofRowCount_TxtAll(6)
        AeC_GRID1.Columns(0).HeaderText = "土層名称" : AeC_GRID1.Columns(1).HeaderText = "海側" & vbCrLf & "上限標高" & vbCrLf & "（m）" : AeC_GRID1.Columns(2).HeaderText = "陸側" & vbCrLf & "上限標高" & vbCrLf & "（m）" : AeC_GRID1.Columns(3).HeaderText = "飽和重量" & vbCrLf & "(kN/m3)" : AeC_GRID1.Columns(4).HeaderText = "湿潤重量" & vbCrLf & "(kN/m3)" : AeC_GRID1.Columns(5).HeaderText = "水中重量" & vbCrLf & "(kN/m3)"
        AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        AeC_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.AeC_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.AeC_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Me.AeC_GRID1.ColumnHeadersHeight = 60
        Me.AeC_GRID1.Columns(0).Width = 160
        For j = 1 To AeC_GRID1.ColumnCount - 1
            Me.AeC_GRID1.Columns(j).Width = 80
        Next j
        Me.AeC_GRID1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft
        Me.AeC_GRID1.RowCount = 15
        For j = 0 To AeC_GRID1.RowCount - 1
            Me.AeC_GRID1.Rows(j).Height = 20
        Next j
        Me.AeC_GRID1.RowHeadersWidth = 60
        Me.AeC_GRID1.BorderStyle = BorderStyle.None
        ' Column 0 is 160 wide, 80 more than the other columns, which the added 80 covers.
        Me.AeC_GRID1.Width = Me.AeC_GRID1.RowHeadersWidth + AeC_GRID1.ColumnCount * 80 + 18 + 80
        Me.AeC_GRID1.Set_KetaMoji(1, "#0.000", True)
        Me.AeC_GRID1.Set_KetaMoji(2, "#0.000", True)
        Me.AeC_GRID1.Set_KetaMoji(3, "#0.000", True)
        Me.AeC_GRID1.Set_KetaMoji(4, "#0.000", True)
        Me.AeC_GRID1.Set_KetaMoji(5, "#0.000", True)

        Me.AeC_GRID1.AEC_LineNoFlag = True
        Me.AeC_GRID1.AEC_EnterFlg = True
        ' Clearing the initial selection is best effort; any exception is ignored.
        Try
            AeC_GRID1.CurrentCell = AeC_GRID1(0, 0)
            AeC_GRID1.CurrentCell.Selected = False
            AeC_GRID1.CurrentRow.Selected = False

        Catch ex As Exception

        End Try

        j = 0
        For i = 0 To 19
            ' Row j is the j-th layer slot in index order, the same order OK_Button_Click writes
            ' in. A Tp 7 slot shows y(11) and y(12) instead of y(0) and y(1).
            If cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                Me.AeC_GRID1.Rows.Item(j).HeaderCell.Value = CStr(j + 1)
                Me.AeC_GRID1.Rows(j).Cells(0).Value = cbdy.bl(i).b.Nm
                If cbdy.bl(i).a.Tp = 6 Then
                    Me.AeC_GRID1.Rows(j).Cells(1).Value = Format(cbdy.bl(i).b.y(0), "###0.000")
                    Me.AeC_GRID1.Rows(j).Cells(2).Value = Format(cbdy.bl(i).b.y(1), "###0.000")
                Else
                    Me.AeC_GRID1.Rows(j).Cells(1).Value = Format(cbdy.bl(i).b.y(11), "###0.000")
                    Me.AeC_GRID1.Rows(j).Cells(2).Value = Format(cbdy.bl(i).b.y(12), "###0.000")
                End If

                Me.AeC_GRID1.Rows(j).Cells(3).Value = Format(cbdy.bl(i).b.wt(2), "###0.000")
                Me.AeC_GRID1.Rows(j).Cells(4).Value = Format(cbdy.bl(i).b.wt(0), "###0.000")
                Me.AeC_GRID1.Rows(j).Cells(5).Value = Format(cbdy.bl(i).b.wt(1), "###0.000")
                j = j + 1
            End If
        Next i
        Me.Txt_0301.Text = Format(ckjb.x, "###0.000")

        Me.Txt_0302.Text = Format(ckjb.b, "###0.000")
        Me.Txt_0303.Text = Format(ckjb.d1, "###0.000")
        Me.Txt_0304.Text = Format(ckjb.d2, "###0.000")
        Me.Txt_0305.Text = Format(ckjb.ls, "###0.000")
        Me.Txt_0306.Text = Format(ckjb.ds, "###0.000")
        Me.Txt_0307.Text = Format(ckjb.ll, "###0.000")
        Me.Txt_0308.Text = Format(ckjb.Bl1, "###0.000")
        Me.Txt_0309.Text = Format(ckjb.Bl2, "###0.000")
        ' Becomes the number of layer slots found, which is the row count OK_Button_Click later
        ' loops over.
        Me.AeC_GRID1.AEC_RowCount = j
        If cinf.Tp <> 1 Then
            Gpb_0801.Enabled = False ' 拡幅以外は形状設定を無効にする。
        End If
    End Sub

    ''' <summary>
    ''' Hovering over either group box shows its own picture and hides the other.
    ''' </summary>
    Private Sub GroupBox1_MouseMove(sender As Object, e As MouseEventArgs) Handles GroupBox1.MouseMove
        Pic_0301.Visible = True
        Pic_0302.Visible = False
    End Sub

    Private Sub GroupBox2_MouseMove(sender As Object, e As MouseEventArgs) Handles Gpb_0801.MouseMove
        Pic_0301.Visible = False
        Pic_0302.Visible = True
    End Sub

    ''' <summary>
    ''' Returns the angle of the vector (x, y) from the positive x axis, greater than -PAI and up to
    ''' PAI. It takes atan of the smaller component over the larger, then adds or subtracts PAI when
    ''' x, or y in the steep branch, is negative. For example, (-1, 1) gives -PAI/4 + PAI. When both
    ''' components are within 0.001 of zero, it shows an error and returns -100.
    ''' </summary>
    Public Function funAtn2(x As Double, y As Double) As Double
        Dim Angle As Double
        If Math.Abs(x) <= 0.001 And Math.Abs(y) <= 0.001 Then
            System.Windows.Forms.MessageBox.Show("in Function funAtn2 データが不正か座標が近すぎます。", "エラー", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
            funAtn2 = -100
        Else
            If Math.Abs(x) >= Math.Abs(y) Then
                Angle = Math.Atan(y / x)
                If (x < 0) Then
                    If (Angle <= 0) Then
                        Angle = Angle + PAI
                    Else
                        Angle = Angle - PAI
                    End If
                End If
            Else
                Angle = Math.Atan(x / y)
                Angle = PAI / 2 - Angle
                If y < 0 Then
                    If Angle <= 0 Then
                        Angle = Angle + PAI
                    Else
                        Angle = Angle - PAI
                    End If
                End If
            End If
            funAtn2 = Angle
        End If
    End Function

    ''' <summary>
    ''' The first click after focus selects all the text. Select_Mode then stays True, so later
    ''' clicks place the caret normally until LostFocus resets it.
    ''' </summary>
    Private Sub Txt_0301_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0301.MouseDown, Txt_0303.MouseDown, Txt_0302.MouseDown, Txt_0304.MouseDown, Txt_0308.MouseDown, Txt_0306.MouseDown, Txt_0305.MouseDown, Txt_0309.MouseDown, Txt_0307.MouseDown
        Dim tex As System.Windows.Forms.TextBox
        tex = sender
        If Select_Mode = False Then
            tex.SelectionStart = 0
            tex.SelectionLength = tex.Text.Length
            Select_Mode = True
        End If
    End Sub

    ''' <summary>
    ''' Reformats the text to three decimals through Val, so non-numeric text becomes 0.000, and
    ''' resets the select-all flag.
    ''' </summary>
    Private Sub Txt_0301_LostFocus(sender As Object, e As EventArgs) Handles Txt_0301.LostFocus, Txt_0303.LostFocus, Txt_0302.LostFocus, Txt_0304.LostFocus, Txt_0308.LostFocus, Txt_0306.LostFocus, Txt_0305.LostFocus, Txt_0309.LostFocus, Txt_0307.LostFocus
        Dim tex As System.Windows.Forms.TextBox
        tex = sender
        tex.Text = Format(Val(tex.Text), "0.000")
        Select_Mode = False
    End Sub

    Private Sub Txt_0301_TextChanged(sender As Object, e As EventArgs) Handles Txt_0301.TextChanged

    End Sub
End Class
