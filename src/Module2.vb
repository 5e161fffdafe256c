''' <summary>
''' Draws and edits a two-dimensional cross-section built from up to 20 blocks in cbdy.bl, each
''' shaped according to its Tp code. blk_point turns a block's dimensions into vertex arrays, and
''' blk_mid_pnt places the block's label point. blk_check then collects every vertex, plus ground
''' points when enabled, into a padded world window and calls blk_scl to fit that window to the
''' zx_bas by zy_bas pixel area. The drawing routines map world points to pixels with screen x = (x
''' - x_min) * D_scl and screen y = (y_max - y) * D_scl. The selection functions search the same
''' vertices and label points within a world-unit tolerance.
''' </summary>
Module Module2
    Structure point_xy                         '点座標構造宣言
        Dim x As Double                        'x
        Dim y As Double                        'y
    End Structure

    Structure tihyoumen                        '地表面データ
        Dim No As Integer                      '地表面No
        Dim tihyo_x As Double                  '地表面x
        Dim tihyo_y As Double                  '地表面y
    End Structure

    ''' <summary>
    ''' World-coordinate window that blk_check and blk_scl compute. Every drawing routine reads it,
    ''' so blk_check must run after any block changes and before drawing. y_max maps to pixel row 0,
    ''' which makes world y grow upward while screen y grows downward.
    ''' </summary>
    Public x_min As Double                     '表示範囲
    Public y_min As Double
    Public x_max As Double
    Public y_max As Double
    ''' <summary>
    ''' point_mark draws its marker at this world point. Nothing in this module writes it.
    ''' </summary>
    Public oldx As Double                      '前キー点座標
    Public oldy As Double
    ''' <summary>
    ''' Pixels per world unit. blk_scl sets it and never lets it fall below 1. Every screen
    ''' coordinate in this module is a world offset multiplied by it and then truncated with Fix or
    ''' Int.
    ''' </summary>
    Public D_scl As Double                     '現状の倍率
    Public body_no As Integer                  '刃先点配列設定構造体確保数
    ''' <summary>
    ''' blk_check reads Tkj entries 0 to Tkjs - 1 when cthk.tk = 1. Tkj has 81 slots (0 to 80), so
    ''' Tkjs must stay at or below 81.
    ''' </summary>
    Public Tkjs As Integer                     '地表面座標数
    ''' <summary>
    ''' blk_check writes these three as the raw extents, before the empty-input defaults and the
    ''' padding are applied. rwl_disp places its level labels at them. When no point was found they
    ''' keep 9999.9 and -9999.9.
    ''' </summary>
    Public dx_min As Double
    Public dy_max As Double
    Public dy_min As Double
    ''' <summary>
    ''' blk_scl divides these pixel sizes by the world span to get D_scl. They must be nonzero and
    ''' set before blk_check runs, or the window collapses to a single point.
    ''' </summary>
    Public zx_bas As Integer                   '図面表示域横座標
    Public zy_bas As Integer                   '図面表示域縦座標
    Public pnt(100) As point_xy                '点座標
    Public pnts As Integer                     '構造体座標数
    Public Tkj(80) As tihyoumen                '地表面ポインタ
    Public Select_Mode As Boolean              'ブロック選択モード
    '-------

    Sub heki_dsp(ByVal g As Graphics)
        ' Draws a dotted three-sided outline below the topmost reference point of all Tp 6 and Tp
        ' 7 blocks. The width and offsets come from ckjb.Bl1, ckjb.bs and ckjb.ds.
        Dim tx As Long, ty As Long, tx1 As Long
        Dim mn, mx As Long
        Dim koto As Boolean
        Dim i As Integer
        Dim P1 As Pen

        ' The sentinels guarantee that the first qualifying block replaces both extremes. koto
        ' records whether any Tp 6 or Tp 7 block exists at all.
        mx = -99999
        mn = 99999
        koto = False

        For i = 0 To 19
            If cbdy.bl(i).a.Tp = 6 Then     'ハv形
                ' Tp 6 points are stored relative to Gx and Gy, so the offset is added here. Tp 7
                ' point 11 is already absolute, because blk_point set it to (Gx, Gy + y(0)).
                tx = Fix((cbdy.bl(i).b.x(0) + cbdy.bl(i).b.Gx - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(i).b.y(0) - cbdy.bl(i).b.Gy) * D_scl)

                If mx < tx Then           'ハv形の幅の最終値を求める
                    mx = tx
                End If
                ' Screen y is flipped, so the smallest ty is the highest point on screen. mn
                ' therefore tracks the top of the qualifying blocks, while mx tracks their
                ' rightmost reference x.
                If mn > ty Then           'ハv形の下側の地面の最大値を求める
                    mn = ty
                End If

                koto = True
            ElseIf cbdy.bl(i).a.Tp = 7 Then     'ハv形
                tx = Fix((cbdy.bl(i).b.x(11) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(i).b.y(11)) * D_scl)

                If mx < tx Then           'ハv形の幅の最終値を求める
                    mx = tx
                End If
                If mn > ty Then           'ハv形の下側の地面の最大値を求める
                    mn = ty
                End If

                koto = True
            End If
        Next

        ' The outline is drawn only when ds exceeds 0.0001 and at least one Tp 6 or Tp 7 block was
        ' found. Otherwise mx and mn would still hold the ±99999 sentinels.
        If ckjb.ds > 0.0001 And koto = True Then
            tx = Fix(ckjb.Bl1 * D_scl)
            tx1 = Fix((ckjb.Bl1 + ckjb.bs) * D_scl)
            ty = Fix(ckjb.ds * D_scl)
            P1 = New Pen(Color.White, 1)
            P1.DashStyle = Drawing2D.DashStyle.Dot
            ' Example: mx = 200, mn = 50, Bl1 = 1, bs = 2, ds = 0.5 and D_scl = 20 give tx = 20,
            ' tx1 = 60 and ty = 10. The bottom line runs from (220, 60) to (260, 60), and both
            ' sides rise back to y = 50.
            g.DrawLine(P1, mx + tx, mn + ty, mx + tx1, mn + ty)
            g.DrawLine(P1, mx + tx, mn + ty, mx + tx, mn)
            g.DrawLine(P1, mx + tx1, mn + ty, mx + tx1, mn)
            P1.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Draws block No's outline and inner lines in world-to-screen coordinates. sw = 0 uses white
    ''' and sw = 1 uses yellow. Each Tp reads its own vertex arrays, which blk_point must already
    ''' have filled.
    ''' </summary>
    Sub blk_dsp(ByVal g As Graphics, ByVal No As Integer, ByVal sw As Integer) 'ブロック表示
        Dim i, j, k As Integer
        Dim x1, y1, xs, ys, tx, ty As Long
        Dim P1 As Pen

        ' A negative Tp draws nothing, not even the label.
        If cbdy.bl(No).a.Tp < 0 Then Exit Sub

        If cbdy.bl(No).a.Tp = 0 Or cbdy.bl(No).a.Tp = 1 Or cbdy.bl(No).a.Tp = 6 Or cbdy.bl(No).a.Tp = 7 Then
            xs = Fix((cbdy.bl(No).b.Gx - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).b.Gy) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 2 Or cbdy.bl(No).a.Tp = 3 Then
            xs = Fix((cbdy.bl(No).a.Gx - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).a.Gy) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 4 Then
            xs = Fix((cbdy.bl(No).c.Gx - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).c.Gy) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 8 Then
            xs = Fix((cbdy.bl(No).e.Gx - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).e.Gy) * D_scl)
        End If

        ' The label is drawn before the outline, so the outline lines are painted over it.
        blkno_dsp(g, No, sw)

        If sw = 0 Then
            P1 = New Pen(Color.White, 1)
        ElseIf sw = 1 Then
            P1 = New Pen(Color.Yellow, 1)
        End If

        If cbdy.bl(No).a.Tp = 0 Or cbdy.bl(No).a.Tp = 6 Then
            ' When the first vertex holds 9999.0, the code jumps straight to endsub, so only the
            ' label appears.
            If cbdy.bl(No).b.x(0) = 9999.0# Or cbdy.bl(No).b.y(0) = 9999.0# Then GoTo endsub

            xs = Fix((cbdy.bl(No).b.x(0) + cbdy.bl(No).b.Gx - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).b.y(0) - cbdy.bl(No).b.Gy) * D_scl)

            ' x1 and y1 keep the first vertex so that the closing line can return to it after the
            ' loop.
            x1 = xs
            y1 = ys
            For i = 1 To cbdy.bl(No).b.Np - 1
                ' Vertices holding 9999.0 in x or y are skipped. The line then runs directly from
                ' the last drawn vertex to the next valid one, which bridges the gap.
                If Not (cbdy.bl(No).b.x(i) = 9999.0# Or cbdy.bl(No).b.y(i) = 9999.0#) Then
                    tx = Fix((cbdy.bl(No).b.x(i) + cbdy.bl(No).b.Gx - x_min) * D_scl)
                    ty = Fix((y_max - cbdy.bl(No).b.y(i) - cbdy.bl(No).b.Gy) * D_scl)

                    g.DrawLine(P1, xs, ys, tx, ty)
                    xs = tx
                    ys = ty
                End If
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)

        ElseIf cbdy.bl(No).a.Tp = 1 Or cbdy.bl(No).a.Tp = 7 Then
            If cbdy.bl(No).b.x(10) = 9999.0# Or cbdy.bl(No).b.y(10) = 9999.0# Then GoTo endsub

            ' Points 10 to 13 already include Gx and Gy because blk_point added them, so no block
            ' offset is added here, unlike Tp 0 and Tp 6.
            xs = Fix((cbdy.bl(No).b.x(10) - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).b.y(10)) * D_scl)

            x1 = xs
            y1 = ys
            For i = 11 To 13
                If Not (cbdy.bl(No).b.x(i) = 9999.0# Or cbdy.bl(No).b.y(i) = 9999.0#) Then
                    tx = Fix((cbdy.bl(No).b.x(i) - x_min) * D_scl)
                    ty = Fix((y_max - cbdy.bl(No).b.y(i)) * D_scl)

                    g.DrawLine(P1, xs, ys, tx, ty)
                    xs = tx
                    ys = ty
                End If
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)

        ElseIf cbdy.bl(No).a.Tp = 2 Then
            ' Tp 2 draws in three passes. First comes the closed outline of points 0 to npdmy - 1.
            ' Next come nb solid recess polylines of six points each. Last come dotted guide
            ' segments for the remaining points up to nhdmy.
            xs = Fix((cbdy.bl(No).a.xdmy(0) - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).a.ydmy(0)) * D_scl)
            x1 = xs
            y1 = ys
            For i = 1 To cbdy.bl(No).a.npdmy - 1
                tx = Fix((cbdy.bl(No).a.xdmy(i) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(i)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
                xs = tx
                ys = ty
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)
            ' When npdmy is at least 1, the loop leaves i equal to npdmy, so j becomes the index
            ' of the first recess point that blk_point stored after the outline.
            j = i
            For i = 0 To cbdy.bl(No).a.nb - 1
                ' Recess group i occupies indices j + 6i to j + 6i + 5. These six points are
                ' joined as an open polyline of five segments with no closing line.
                xs = Fix((cbdy.bl(No).a.xdmy(j + i * 6) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 6)) * D_scl)

                For k = 1 To 5
                    tx = Fix((cbdy.bl(No).a.xdmy(j + i * 6 + k) - x_min) * D_scl)
                    ty = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 6 + k)) * D_scl)
                    g.DrawLine(P1, xs, ys, tx, ty)
                    xs = tx
                    ys = ty
                Next k
            Next i
            Dim P2 As Pen
            P2 = New Pen(Color.White, 1)
            P2.DashStyle = Drawing2D.DashStyle.Dot
            ' The solid recess points are skipped here. Everything from there to nhdmy - 1 is
            ' taken in pairs, and each pair becomes one dotted segment. With blk_point's layout,
            ' that gives three dotted segments per recess.
            j = j + cbdy.bl(No).a.nb * 6
            For i = j To cbdy.bl(No).a.nhdmy - 1 Step 2
                xs = Fix((cbdy.bl(No).a.xdmy(i) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).a.ydmy(i)) * D_scl)
                tx = Fix((cbdy.bl(No).a.xdmy(i + 1) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(i + 1)) * D_scl)
                g.DrawLine(P2, xs, ys, tx, ty)
            Next i
            P2.Dispose()

        ElseIf cbdy.bl(No).a.Tp = 3 Then
            ' Tp 3 follows the same three passes as Tp 2, but each group holds four points.
            xs = Fix((cbdy.bl(No).a.xdmy(0) - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).a.ydmy(0)) * D_scl)
            x1 = xs
            y1 = ys
            For i = 1 To cbdy.bl(No).a.npdmy - 1
                tx = Fix((cbdy.bl(No).a.xdmy(i) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(i)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
                xs = tx
                ys = ty
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)
            j = i
            For i = 0 To cbdy.bl(No).a.nb - 1
                ' A four-point group is drawn as two separate segments, (k, k+1) and (k+2, k+3),
                ' and these are never joined to each other.
                xs = Fix((cbdy.bl(No).a.xdmy(j + i * 4) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 4)) * D_scl)
                tx = Fix((cbdy.bl(No).a.xdmy(j + i * 4 + 1) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 4 + 1)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
                xs = Fix((cbdy.bl(No).a.xdmy(j + i * 4 + 2) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 4 + 2)) * D_scl)
                tx = Fix((cbdy.bl(No).a.xdmy(j + i * 4 + 3) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(j + i * 4 + 3)) * D_scl)
                g.DrawLine(P1, xs, ys, tx, ty)
            Next i
            Dim P2 As Pen
            P2 = New Pen(Color.White, 1)
            P2.DashStyle = Drawing2D.DashStyle.Dot
            ' The dotted pass starts after the nb * 4 solid points and again pairs the points up
            ' to nhdmy - 1.
            j = j + cbdy.bl(No).a.nb * 4
            For i = j To cbdy.bl(No).a.nhdmy - 1 Step 2
                xs = Fix((cbdy.bl(No).a.xdmy(i) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).a.ydmy(i)) * D_scl)
                tx = Fix((cbdy.bl(No).a.xdmy(i + 1) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).a.ydmy(i + 1)) * D_scl)
                g.DrawLine(P2, xs, ys, tx, ty)
            Next i
            P2.Dispose()

        ElseIf cbdy.bl(No).a.Tp = 4 Then
            ' The quadrilateral from c.x(0..3) is closed back to its first corner.
            xs = Fix((cbdy.bl(No).c.x(0) - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).c.y(0)) * D_scl)
            x1 = xs
            y1 = ys
            For i = 1 To 3
                tx = Fix((cbdy.bl(No).c.x(i) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).c.y(i)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
                xs = tx
                ys = ty
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)

        ElseIf cbdy.bl(No).a.Tp = 5 Then
            ' The Tp 5 outline covers d.xdmy 0 to npdmy - 1, closed back to point 0.
            xs = Fix((cbdy.bl(No).d.xdmy(0) - x_min) * D_scl)
            ys = Fix((y_max - cbdy.bl(No).d.ydmy(0)) * D_scl)
            x1 = xs
            y1 = ys
            For i = 1 To cbdy.bl(No).d.npdmy - 1
                tx = Fix((cbdy.bl(No).d.xdmy(i) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(i)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
                xs = tx
                ys = ty
            Next i
            g.DrawLine(P1, xs, ys, x1, y1)
            ' When d.Swa = 3, five inner segments connect the outline to helper points 9 and 10
            ' that blk_point computed: 3–9, 9–10, 10–7, 4–10 and 6–9.
            If cbdy.bl(No).d.Swa = 3 Then
                j = i

                xs = Fix((cbdy.bl(No).d.xdmy(3) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(3)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(9) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(9)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(9) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(9)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(10) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(10)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(10) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(10)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(7) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(7)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(4) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(4)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(10) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(10)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(6) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(6)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(9) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(9)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
            Else
                ' In this branch j equals npdmy after the loop. Points j to j+3 are drawn as a
                ' three-segment polyline, then j+4 to j+5 as a separate line, which matches the
                ' six points blk_point stores after the outline.
                j = i

                xs = Fix((cbdy.bl(No).d.xdmy(j) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(j)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(j + 1) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(j + 1)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(j + 1) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(j + 1)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(j + 2) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(j + 2)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(j + 2) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(j + 2)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(j + 3) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(j + 3)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)

                xs = Fix((cbdy.bl(No).d.xdmy(j + 4) - x_min) * D_scl)
                ys = Fix((y_max - cbdy.bl(No).d.ydmy(j + 4)) * D_scl)
                tx = Fix((cbdy.bl(No).d.xdmy(j + 5) - x_min) * D_scl)
                ty = Fix((y_max - cbdy.bl(No).d.ydmy(j + 5)) * D_scl)

                g.DrawLine(P1, xs, ys, tx, ty)
            End If

        ElseIf cbdy.bl(No).a.Tp = 8 Then      'リンクブロック
            Dim Shno As Integer
            Dim BdX, BdY, Bb As Double

            ' Tp 8 draws the nl lines of the shape Sh_Blk(ShbNo). Line i runs from shape point
            ' Ps(i) to point pe(i), shifted by the block position e.Gx and e.Gy.
            Shno = cbdy.bl(No).e.ShbNo       '基形ブロック番号

            BdX = cbdy.bl(No).e.Gx                     '移動原体ﾌﾞﾛﾂｸ座標
            BdY = cbdy.bl(No).e.Gy
            Bb = Sh_Blk(Shno).Bb                       '基形ブロック幅

            ' When RLSw = 0 the shape is drawn as stored. Any other value mirrors it horizontally
            ' within the shape width Bb.
            If cbdy.bl(No).e.RLSw = 0 Then              '左上点の場合
                For i = 1 To Sh_Blk(Shno).nl           '縦線の数

                    xs = Int((Sh_Blk(Shno).px(Sh_Blk(Shno).Ps(i)) + BdX - x_min) * D_scl)
                    ys = Int((y_max - Sh_Blk(Shno).py(Sh_Blk(Shno).Ps(i)) - BdY) * D_scl)
                    tx = Int((Sh_Blk(Shno).px(Sh_Blk(Shno).pe(i)) + BdX - x_min) * D_scl)
                    ty = Int((y_max - Sh_Blk(Shno).py(Sh_Blk(Shno).pe(i)) - BdY) * D_scl)

                    g.DrawLine(P1, xs, ys, tx, ty)

                Next i

            Else
                For i = 1 To Sh_Blk(Shno).nl           '縦線の数
                    ' The mirror maps a shape x of px to Bb - px. Example: Bb = 4 and px = 1 give
                    ' 3 before the block offset is added.
                    xs = Int((Bb - Sh_Blk(Shno).px(Sh_Blk(Shno).Ps(i)) + BdX - x_min) * D_scl)
                    ys = Int((y_max - Sh_Blk(Shno).py(Sh_Blk(Shno).Ps(i)) - BdY) * D_scl)
                    tx = Int((Bb - Sh_Blk(Shno).px(Sh_Blk(Shno).pe(i)) + BdX - x_min) * D_scl)
                    ty = Int((y_max - Sh_Blk(Shno).py(Sh_Blk(Shno).pe(i)) - BdY) * D_scl)

                    g.DrawLine(P1, xs, ys, tx, ty)

                Next i
            End If
        End If

' The early exits for the 9999.0 case land here as well, so the pen is disposed on every path that
' created it.
endsub:
        P1.Dispose()
    End Sub
    ''' <summary>
    ''' Draws the block letter at the label point bx, by. Example: Blk_Name(No) = 27 gives "B'".
    ''' </summary>
    Public Sub blkno_dsp(ByVal g As Graphics, ByVal No As Integer, ByVal sw As Integer)
        Dim t1 As String
        Dim x1, y1 As Long

        ' Blocks with a negative Tp get no label, matching blk_dsp.
        If cbdy.bl(No).a.Tp < 0 Then Exit Sub

        t1 = Chr(65 + (Blk_Name(No) Mod 26))
        If Blk_Name(No) > 25 Then t1 = t1 & "'"

        ' The label point is read from whichever sub-record the Tp uses. blk_mid_pnt fills it, so
        ' it must run after the block's dimensions change.
        If cbdy.bl(No).a.Tp = 0 Or cbdy.bl(No).a.Tp = 1 Or cbdy.bl(No).a.Tp = 6 Or cbdy.bl(No).a.Tp = 7 Then

            x1 = Fix((cbdy.bl(No).b.bx - x_min) * D_scl)
            y1 = Fix((y_max - cbdy.bl(No).b.by) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 2 Or cbdy.bl(No).a.Tp = 3 Then

            x1 = Fix((cbdy.bl(No).a.bx - x_min) * D_scl)
            y1 = Fix((y_max - cbdy.bl(No).a.by) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 4 Then

            x1 = Fix((cbdy.bl(No).c.bx - x_min) * D_scl)
            y1 = Fix((y_max - cbdy.bl(No).c.by) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 5 Then

            x1 = Fix((cbdy.bl(No).d.bx - x_min) * D_scl)
            y1 = Fix((y_max - cbdy.bl(No).d.by) * D_scl)
        ElseIf cbdy.bl(No).a.Tp = 8 Then

            x1 = Fix((cbdy.bl(No).e.bx - x_min) * D_scl)
            y1 = Fix((y_max - cbdy.bl(No).e.by) * D_scl)
        End If
        Dim b As SolidBrush
        b = New SolidBrush(Color.Red)
        Dim f As New System.Drawing.Font("Arial", 9)
        ' Unselected Tp 6 and Tp 7 labels are lime, other unselected labels are magenta, and any
        ' sw other than 0 gives yellow.
        If sw = 0 Then
            If cbdy.bl(No).a.Tp = 6 Or cbdy.bl(No).a.Tp = 7 Then
                b.Color = Color.Lime
            Else
                b.Color = Color.Magenta
            End If
        Else
            b.Color = Color.Yellow
        End If
        ' The 7-pixel shift moves the 9-point text up and left so that it sits roughly centred on
        ' the label point.
        g.DrawString(t1, f, b, x1 - 7, y1 - 7)
        b.Dispose()
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Marks the world point (oldx, oldy) with three 5-pixel horizontal strokes at ty - 2, ty and
    ''' ty + 2. ssw = 1 draws blue, and any other value draws black.
    ''' </summary>
    Public Sub point_mark(ByVal g As Graphics, ByVal ssw As Integer)
        Dim tx, ty As Long

        tx = Fix((oldx - x_min) * D_scl)
        ty = Fix((y_max - oldy) * D_scl)
        If ssw = 1 Then
            g.DrawLine(Pens.Blue, tx - 2, ty - 2, tx + 2, ty - 2)
            g.DrawLine(Pens.Blue, tx - 2, ty, tx + 2, ty)
            g.DrawLine(Pens.Blue, tx - 2, ty + 2, tx + 2, ty + 2)

        Else

            g.DrawLine(Pens.Black, tx - 2, ty - 2, tx + 2, ty - 2)
            g.DrawLine(Pens.Black, tx - 2, ty, tx + 2, ty)
            g.DrawLine(Pens.Black, tx - 2, ty + 2, tx + 2, ty + 2)
        End If
    End Sub
    ''' <summary>
    ''' Draws the two point series d_pnt(0) and d_pnt(1) as 8-pixel filled squares. With sw = 1 it
    ''' also numbers them. It first rewrites part of the shared d_pnt data, so calling it changes
    ''' that data.
    ''' </summary>
    Public Sub knt_dtpnt_disp(ByVal g As Graphics, ByVal sw As Integer)
        Dim i As Integer, x1, y1 As Long
        Dim t1 As String, n As Integer

        Dim b = New SolidBrush(Color.Aqua)
        Dim f As New System.Drawing.Font("Arial", 9)
        ' If any block is Tp 6 or Tp 7, every x of series 0 becomes ckjb.x and every x of series 1
        ' becomes ckjb.x + ckjb.b. The loop exits at the first such block, because the rewrite
        ' does not depend on which block matched.
        For i = 0 To 19
            If cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                If d_pnt(0).Nd > 0 Then
                    For n = 0 To d_pnt(0).Nd - 1
                        d_pnt(0).xd(n) = ckjb.x
                    Next
                    ' Only the last height of each series is replaced, with d1 or d2. The earlier
                    ' heights keep their stored values.
                    d_pnt(0).yd(d_pnt(0).Nd - 1) = ckjb.d1
                End If
                If d_pnt(1).Nd > 0 Then
                    For n = 0 To d_pnt(1).Nd - 1
                        d_pnt(1).xd(n) = ckjb.x + ckjb.b
                    Next
                    d_pnt(1).yd(d_pnt(1).Nd - 1) = ckjb.d2
                End If
                Exit For
            End If
        Next
        For n = 0 To 1
            For i = 0 To d_pnt(n).Nd - 1
                ' A point is not drawn when x or y is 9999.0, or when y is at or below -9900.
                If Not (d_pnt(n).xd(i) = 9999.0# Or d_pnt(n).yd(i) = 9999.0# Or d_pnt(n).yd(i) <= -9900.0#) Then
                    x1 = Fix((d_pnt(n).xd(i) - x_min) * D_scl)
                    y1 = Fix((y_max - d_pnt(n).yd(i)) * D_scl)
                    g.FillRectangle(b, x1 - 4, y1 - 4, 8, 8)
                    If sw = 1 Then
                        ' Numbers start at 1, and the last point of each series is drawn without a
                        ' number.
                        If i < d_pnt(n).Nd - 1 Then
                            t1 = Format(i + 1, "###0")
                            g.DrawString(t1, f, b, x1 + 6, y1 - 7)
                        End If
                    End If
                End If
            Next i
        Next
        b.Dispose()
        f.Dispose()
    End Sub
    ''' <summary>
    ''' Marks csin(0) with a 6-pixel magenta square, but only when at least one block slot holds a
    ''' Tp other than -1.
    ''' </summary>
    Public Sub knt_disp(ByVal g As Graphics)
        Dim b As SolidBrush
        Dim i, j As Integer
        Dim x1, y1 As Long

        j = 0
        For i = 0 To 19
            ' Here only the value -1 counts as an empty slot.
            If cbdy.bl(i).a.Tp <> -1 Then j = 1
        Next

        If Not j = 0 Then
            x1 = Fix((csin(0).x - x_min) * D_scl)
            y1 = Fix((y_max - csin(0).y) * D_scl)

            b = New SolidBrush(Color.Magenta)
            g.FillRectangle(b, x1 - 3, y1 - 3, 6, 6)
            b.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Labels the level cinf.wtl(2) and the raw extents dy_max and dy_min. Each label is a text
    ''' line plus a red tick placed left of dx_min. When a Tp 6 or Tp 7 block exists, it also labels
    ''' ckjb.d2 to the right of the block. Nothing is drawn when every slot holds Tp -1.
    ''' </summary>
    Public Sub rwl_disp(ByVal g As Graphics)
        Dim b1 As Integer, i As Integer
        Dim s As String, ss As String
        Dim x1, y1 As Long
        Dim b As SolidBrush
        Dim f As System.Drawing.Font
        b1 = 0
        For i = 0 To 19
            If cbdy.bl(i).a.Tp <> -1 Then b1 = 1
        Next

        If Not b1 = 0 Then

            ' The spaces after the prefix shrink as the magnitude grows, which keeps the numbers
            ' aligned. Positive values get an explicit "+". Examples: 5.25 gives "R.W.L.  +5.250",
            ' and -12.5 gives "R.W.L. -12.500".
            If Math.Abs(cinf.wtl(2)) >= 100.0# Then
                s = "R.W.L."
                If cinf.wtl(2) > 0.0# Then
                    ss = s & "+" & Format(cinf.wtl(2), "##0.000")
                Else
                    ss = s & Format(cinf.wtl(2), "###0.000")
                End If
            ElseIf Math.Abs(cinf.wtl(2)) >= 10 Then
                s = "R.W.L. "
                If cinf.wtl(2) > 0.0# Then
                    ss = s & "+" & Format(cinf.wtl(2), "#0.000")
                Else
                    ss = s & Format(cinf.wtl(2), "##0.000")
                End If
            Else
                s = "R.W.L.  "
                If cinf.wtl(2) > 0.0# Then
                    ss = s & "+" & Format(cinf.wtl(2), "0.000")
                ElseIf cinf.wtl(2) < 0.0# Then
                    ss = s & Format(cinf.wtl(2), "#0.000")
                Else
                    ' Exactly zero gets a leading space instead of a sign, so it lines up with
                    ' signed values.
                    ss = s & " 0.000"
                End If
            End If
            ' The text starts 100 pixels left of dx_min's screen x. The red tick runs from there
            ' to 10 pixels short of it, at the level's screen height.
            x1 = Fix((dx_min - x_min) * D_scl)
            y1 = Fix((y_max - cinf.wtl(2)) * D_scl)
            b = New SolidBrush(Color.Lime)
            f = New System.Drawing.Font("Arial", 9)
            g.DrawString(ss, f, b, x1 - 100, y1 - 14)
            g.DrawLine(Pens.Red, x1 - 100, y1, x1 - 10, y1)

            ' The same brush is recoloured for the two extent labels instead of creating a second
            ' one.
            b.Color = Color.Aqua

            x1 = Fix((dx_min - x_min) * D_scl)
            y1 = Fix((y_max - dy_max) * D_scl)
            ss = "天端高 " & Format(dy_max, "0.000")
            g.DrawString(ss, f, b, x1 - 100, y1 - 14)
            g.DrawLine(Pens.Red, x1 - 100, y1, x1 - 10, y1)

            x1 = Fix((dx_min - x_min) * D_scl)
            y1 = Fix((y_max - dy_min) * D_scl)
            ss = "下限高 " & Format(dy_min, "0.000")
            g.DrawString(ss, f, b, x1 - 100, y1 - 14)
            g.DrawLine(Pens.Red, x1 - 100, y1, x1 - 10, y1)

            For i = 0 To 19
                If cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                    ' The right-hand label appears only when d2 differs from d1 by more than
                    ' 0.0001. Only the first Tp 6 or Tp 7 block is considered, because of the Exit
                    ' For.
                    If Math.Abs(ckjb.d2 - ckjb.d1) > 0.0001 Then
                        x1 = Fix((ckjb.x + ckjb.b - x_min) * D_scl)
                        y1 = Fix((y_max - ckjb.d2) * D_scl)
                        ss = Format(ckjb.d2, "0.000") & " 下限高"
                        g.DrawString(ss, f, b, x1 + 10, y1 - 14)
                        g.DrawLine(Pens.Red, x1 + 100, y1, x1 + 10, y1)
                    End If
                    Exit For
                End If
            Next

            f.Dispose()
            b.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes the world window from every block vertex, and from the ground points when cthk.tk
    ''' = 1. It stores the raw extents, pads the window and then fits it to the drawing area.
    ''' blk_point must have run first, because most Tp codes are read from their derived vertex
    ''' arrays.
    ''' </summary>
    Public Sub blk_check()
        Dim i, j As Integer

        ' The extremes start at ±9999.9 so that any real coordinate replaces them. Coordinates
        ' beyond that range would not widen the window.
        x_min = 9999.9
        x_max = -9999.9
        y_min = 9999.9
        y_max = -9999.9

        For i = 0 To 19
            If cbdy.bl(i).a.Tp = 0 Or cbdy.bl(i).a.Tp = 6 Then
                For j = 0 To cbdy.bl(i).b.Np - 1
                    ' Tp 0 and Tp 6 points are relative to Gx and Gy. Points holding 9999.0 are
                    ' left out, as in drawing.
                    If Not (cbdy.bl(i).b.x(j) = 9999.0# Or cbdy.bl(i).b.y(j) = 9999.0#) Then
                        If cbdy.bl(i).b.x(j) + cbdy.bl(i).b.Gx < x_min Then x_min = cbdy.bl(i).b.x(j) + cbdy.bl(i).b.Gx
                        If cbdy.bl(i).b.x(j) + cbdy.bl(i).b.Gx > x_max Then x_max = cbdy.bl(i).b.x(j) + cbdy.bl(i).b.Gx
                        If cbdy.bl(i).b.y(j) + cbdy.bl(i).b.Gy < y_min Then y_min = cbdy.bl(i).b.y(j) + cbdy.bl(i).b.Gy
                        If cbdy.bl(i).b.y(j) + cbdy.bl(i).b.Gy > y_max Then y_max = cbdy.bl(i).b.y(j) + cbdy.bl(i).b.Gy
                    End If
                Next j
            ElseIf cbdy.bl(i).a.Tp = 1 Or cbdy.bl(i).a.Tp = 7 Then
                ' For Tp 1 and Tp 7 only the absolute corners 10 to 13 count.
                For j = 10 To 13
                    If Not (cbdy.bl(i).b.x(j) = 9999.0# Or cbdy.bl(i).b.y(j) = 9999.0#) Then
                        If cbdy.bl(i).b.x(j) < x_min Then x_min = cbdy.bl(i).b.x(j)
                        If cbdy.bl(i).b.x(j) > x_max Then x_max = cbdy.bl(i).b.x(j)
                        If cbdy.bl(i).b.y(j) < y_min Then y_min = cbdy.bl(i).b.y(j)
                        If cbdy.bl(i).b.y(j) > y_max Then y_max = cbdy.bl(i).b.y(j)
                    End If
                Next j
            ElseIf cbdy.bl(i).a.Tp = 2 Or cbdy.bl(i).a.Tp = 3 Then
                ' For Tp 2 and Tp 3 only the outline points below npdmy count. The recess and
                ' guide points stored after them are ignored.
                For j = 0 To cbdy.bl(i).a.npdmy - 1
                    If cbdy.bl(i).a.xdmy(j) < x_min Then x_min = cbdy.bl(i).a.xdmy(j)
                    If cbdy.bl(i).a.xdmy(j) > x_max Then x_max = cbdy.bl(i).a.xdmy(j)
                    If cbdy.bl(i).a.ydmy(j) < y_min Then y_min = cbdy.bl(i).a.ydmy(j)
                    If cbdy.bl(i).a.ydmy(j) > y_max Then y_max = cbdy.bl(i).a.ydmy(j)
                Next j
            ElseIf cbdy.bl(i).a.Tp = 4 Then
                For j = 0 To 3
                    If cbdy.bl(i).c.x(j) < x_min Then x_min = cbdy.bl(i).c.x(j)
                    If cbdy.bl(i).c.x(j) > x_max Then x_max = cbdy.bl(i).c.x(j)
                    If cbdy.bl(i).c.y(j) < y_min Then y_min = cbdy.bl(i).c.y(j)
                    If cbdy.bl(i).c.y(j) > y_max Then y_max = cbdy.bl(i).c.y(j)
                Next j
            ElseIf cbdy.bl(i).a.Tp = 5 Then
                For j = 0 To cbdy.bl(i).d.npdmy - 1
                    If cbdy.bl(i).d.xdmy(j) < x_min Then x_min = cbdy.bl(i).d.xdmy(j)
                    If cbdy.bl(i).d.xdmy(j) > x_max Then x_max = cbdy.bl(i).d.xdmy(j)
                    If cbdy.bl(i).d.ydmy(j) < y_min Then y_min = cbdy.bl(i).d.ydmy(j)
                    If cbdy.bl(i).d.ydmy(j) > y_max Then y_max = cbdy.bl(i).d.ydmy(j)
                Next j
            ElseIf cbdy.bl(i).a.Tp = 8 Then
                ' Tp 8 uses the four corners e.x and e.y, which blk_point derives from the shape.
                For j = 0 To 3
                    If cbdy.bl(i).e.x(j) < x_min Then x_min = cbdy.bl(i).e.x(j)
                    If cbdy.bl(i).e.x(j) > x_max Then x_max = cbdy.bl(i).e.x(j)
                    If cbdy.bl(i).e.y(j) < y_min Then y_min = cbdy.bl(i).e.y(j)
                    If cbdy.bl(i).e.y(j) > y_max Then y_max = cbdy.bl(i).e.y(j)
                Next j
            End If
        Next i

        If cthk.tk = 1 Then
            For i = 0 To Tkjs - 1                           '地表面座標
                If Tkj(i).tihyo_x < x_min Then x_min = Tkj(i).tihyo_x
                If Tkj(i).tihyo_x > x_max Then x_max = Tkj(i).tihyo_x
                If Tkj(i).tihyo_y < y_min Then y_min = Tkj(i).tihyo_y
                If Tkj(i).tihyo_y > y_max Then y_max = Tkj(i).tihyo_y

            Next i
        End If

        ' The raw extents are saved before the defaults and padding, so rwl_disp labels the true
        ' top and bottom.
        dx_min = x_min
        dy_max = y_max
        dy_min = y_min

        ' If nothing was found, each axis defaults to 0 to 10 before padding.
        If x_min = 9999.9 Then
            x_min = 0
        End If
        If x_max = -9999.9 Then
            x_max = 10
        End If
        If y_min = 9999.9 Then
            y_min = 0
        End If
        If y_max = -9999.9 Then
            y_max = 10
        End If
        ' A span under 10 grows by 1 on each side. A larger span grows by 10 %, and x_min uses the
        ' already enlarged x_max. Example: 0 to 100 becomes x_max = 110 and x_min = -(110 - 0) *
        ' 0.1 = -11.
        If x_max - x_min < 10 Then        'minimum x and y length
            x_max = x_max + 1
            x_min = x_min - 1
        Else
            x_max = x_max + (x_max - x_min) * 0.1
            x_min = x_min - (x_max - x_min) * 0.1
        End If

        If y_max - y_min < 10 Then
            y_max = y_max + 1
            y_min = y_min - 1
        Else
            y_max = y_max + (y_max - y_min) * 0.1
            y_min = y_min - (y_max - y_min) * 0.1
        End If

        ' Changes D_scl and the window again so that the padded region fits the drawing area.
        Call blk_scl(0)

    End Sub
    ''' <summary>
    ''' Chooses D_scl as the smaller of zx_bas / width and zy_bas / height, so the whole window
    ''' fits. It then rebuilds the window around its centre so that it exactly fills zx_bas by
    ''' zy_bas pixels. Example: x 0 to 20, y 0 to 10, zx_bas = 400 and zy_bas = 300 give D_scl = 20,
    ''' x 0 to 20 and y -2.5 to 12.5.
    ''' </summary>
    Public Sub blk_scl(ByVal sw As Integer)
        Dim zxsz, zysz, xsc, ysc, dx, dy, adj As Double
        Dim mx, my As Double
        zxsz = x_max - x_min
        zysz = y_max - y_min
        mx = x_min + zxsz / 2.0#
        my = y_min + zysz / 2.0#
        xsc = zx_bas
        ysc = zy_bas
        dx = xsc / zxsz
        dy = ysc / zysz
        If dx < dy Then
            D_scl = dx
        Else
            D_scl = dy
        End If
        ' With sw = 1 the x span is widened by the world length of 100 pixels, and the centre
        ' moves left by half that amount. All the added room therefore appears on the left edge.
        ' The scale is then chosen again.
        If sw = 1 Then
            adj = (100) / D_scl
            zxsz = zxsz + adj
            mx = x_min + zxsz / 2.0# - adj
            dx = xsc / zxsz
            If dx < dy Then
                D_scl = dx
            Else
                D_scl = dy
            End If
        End If
        ' The scale never falls below 1 pixel per unit. For very large spans the window then
        ' extends beyond the drawing area.
        If D_scl < 1.0# Then D_scl = 1.0#
        ' Both axes are recomputed from the centre and the chosen scale. The axis that had spare
        ' room widens, so the aspect ratio stays 1 : 1.
        x_min = mx - (xsc / 2 / D_scl)
        y_min = my - (ysc / 2 / D_scl)
        x_max = mx + (xsc / 2 / D_scl)
        y_max = my + (ysc / 2 / D_scl)
    End Sub
    ''' <summary>
    ''' Returns the index of the block whose label point is nearest the world point (gmx, gmy)
    ''' within distance gosa, or -1 if none is that close. Example: gosa = 0.5, with labels at (1.3,
    ''' 1.0) for block 0 and (1.0, 1.2) for block 3, near (1, 1), returns 3.
    ''' </summary>
    Public Function sel_pnt(ByVal gmx As Double, ByVal gmy As Double, ByVal gosa As Double)
        Dim i As Integer
        Dim ap, op, dis1, dis2, bx, by, j As Double
        sel_pnt = -1
        dis1 = gosa
        dis2 = gosa * gosa
        For i = 0 To 19
            If cbdy.bl(i).a.Tp >= 0 Then
                If cbdy.bl(i).a.Tp = 0 Or cbdy.bl(i).a.Tp = 1 Or cbdy.bl(i).a.Tp = 6 Or cbdy.bl(i).a.Tp = 7 Then
                    bx = cbdy.bl(i).b.bx
                    by = cbdy.bl(i).b.by
                ElseIf cbdy.bl(i).a.Tp = 2 Or cbdy.bl(i).a.Tp = 3 Then
                    bx = cbdy.bl(i).a.bx
                    by = cbdy.bl(i).a.by
                ElseIf cbdy.bl(i).a.Tp = 4 Then
                    bx = cbdy.bl(i).c.bx
                    by = cbdy.bl(i).c.by
                ElseIf cbdy.bl(i).a.Tp = 8 Then
                    bx = cbdy.bl(i).e.bx
                    by = cbdy.bl(i).e.by
                Else
                    bx = cbdy.bl(i).d.bx
                    by = cbdy.bl(i).d.by
                End If
                ap = Math.Abs(bx - gmx)
                ' A cheap per-axis check runs before the squared distance is computed. dis1 and
                ' dis2 shrink with each hit, so later candidates must be at least as close.
                If ap <= dis1 Then
                    op = Math.Abs(by - gmy)
                    If op <= dis1 Then
                        j = ap * ap + op * op
                        ' The test uses <=, so on an exact tie the later block index wins.
                        If j <= dis2 Then
                            sel_pnt = i
                            dis1 = Math.Sqrt(j)
                            dis2 = j
                        End If
                    End If
                End If
            End If
        Next i
    End Function

    ''' <summary>
    ''' Finds the block vertex nearest (gmx, gmy) within gosa. It searches every block, or only
    ''' block Bn when Bn is not negative. The vertex's world coordinates go to xx and yy. The return
    ''' value is 1 on a hit and -1 otherwise, never a block index. xx and yy are left untouched when
    ''' nothing is found.
    ''' </summary>
    Public Function sel_kpt(ByVal gmx As Double, ByVal gmy As Double, ByVal gosa As Double, ByRef xx As Double, ByRef yy As Double, ByVal Bn As Integer)
        Dim i, j, pst, ped As Integer
        Dim ap, op, dis1, dis2, kx, ky, dd As Double
        sel_kpt = -1
        dis1 = gosa
        dis2 = gosa * gosa
        For i = 0 To 19
            If cbdy.bl(i).a.Tp >= 0 And (Bn < 0 Or i = Bn) Then

                ' The vertex range and each vertex's world position come from cal_blk_sted and
                ' cal_blk_zahyo, so selection always matches the per-Tp layout those two define.
                Call cal_blk_sted(i, pst, ped)

                For j = pst To ped - 1
                    Call cal_blk_zahyo(i, j, kx, ky)
                    ' Vertices that cal_blk_zahyo reports as 9999.0 cannot be picked.
                    If Not (kx = 9999.0# Or ky = 9999.0#) Then
                        ap = Math.Abs(kx - gmx)
                        If ap <= dis1 Then
                            op = Math.Abs(ky - gmy)
                            If op <= dis1 Then
                                dd = ap * ap + op * op
                                If dd <= dis2 Then
                                    sel_kpt = 1
                                    xx = kx
                                    yy = ky
                                    dis1 = Math.Sqrt(dd)
                                    dis2 = dd
                                End If
                            End If
                        End If
                    End If
                Next j
            End If
        Next i
    End Function

    ''' <summary>
    ''' Gives the half-open vertex index range [pst, ped) for block bno. For Tp 2 and Tp 3 the range
    ''' runs to nhdmy, so it includes recess and guide points. For Tp 5 it stops at npdmy. A Tp not
    ''' listed here leaves pst and ped as they were passed in.
    ''' </summary>
    Public Sub cal_blk_sted(ByVal bno As Integer, ByRef pst As Integer, ByRef ped As Integer)

        If cbdy.bl(bno).a.Tp = 0 Or cbdy.bl(bno).a.Tp = 6 Then     '形態が0の場合
            pst = 0
            ped = cbdy.bl(bno).b.Np
        ElseIf cbdy.bl(bno).a.Tp = 1 Or cbdy.bl(bno).a.Tp = 7 Then
            pst = 10
            ped = 14
        ElseIf cbdy.bl(bno).a.Tp = 2 Or cbdy.bl(bno).a.Tp = 3 Then     'べた基礎及び浮き基礎の砕石厚ゼロ
            pst = 0
            ped = cbdy.bl(bno).a.nhdmy
        ElseIf cbdy.bl(bno).a.Tp = 4 Then         '短けんの場合
            pst = 0
            ped = 4
        ElseIf cbdy.bl(bno).a.Tp = 8 Then         'リンクブロックの場合
            ' Tp 8 indexes the shape's points from 1, so the range is 1 to Np - 1.
            pst = 1
            ped = Sh_Blk(cbdy.bl(bno).e.ShbNo).Np
        ElseIf cbdy.bl(bno).a.Tp = 5 Then         '梁欠き形の場合
            pst = 0
            ped = cbdy.bl(bno).d.npdmy
        End If
    End Sub

    ''' <summary>
    ''' Returns the world position of vertex zno of block bno in wx and wy. For Tp 0, 1, 6 and 7 it
    ''' reports 9999.0 for both when the stored point holds that value in either coordinate.
    ''' </summary>
    Public Sub cal_blk_zahyo(ByVal bno As Integer, ByVal zno As Integer, ByRef wx As Double, ByRef wy As Double)


        If cbdy.bl(bno).a.Tp = 0 Or cbdy.bl(bno).a.Tp = 6 Then     '傾斜擁壁 or ハの字擁壁
            If Not (cbdy.bl(bno).b.x(zno) = 9999.0# Or cbdy.bl(bno).b.y(zno) = 9999.0#) Then
                ' Tp 0 and Tp 6 points are relative, so the block offset Gx, Gy is added.
                wx = cbdy.bl(bno).b.x(zno) + cbdy.bl(bno).b.Gx
                wy = cbdy.bl(bno).b.y(zno) + cbdy.bl(bno).b.Gy
            Else
                wx = 9999.0#
                wy = 9999.0#
            End If
        ElseIf cbdy.bl(bno).a.Tp = 1 Or cbdy.bl(bno).a.Tp = 7 Then     '形態が1の場合
            If Not (cbdy.bl(bno).b.x(zno) = 9999.0# Or cbdy.bl(bno).b.y(zno) = 9999.0#) Then
                wx = cbdy.bl(bno).b.x(zno)
                wy = cbdy.bl(bno).b.y(zno)
            Else
                wx = 9999.0#
                wy = 9999.0#
            End If
        ElseIf cbdy.bl(bno).a.Tp = 4 Then
            wx = cbdy.bl(bno).c.x(zno)
            wy = cbdy.bl(bno).c.y(zno)
        ElseIf cbdy.bl(bno).a.Tp = 8 Then
            Dim shno As Integer = cbdy.bl(bno).e.ShbNo
            If cbdy.bl(bno).e.RLSw = 0 Then
                wx = cbdy.bl(bno).e.Gx + Sh_Blk(shno).px(zno)
                wy = cbdy.bl(bno).e.Gy + Sh_Blk(shno).py(zno)
            Else
                ' The mirrored Tp 8 case reflects the shape x within Bb before the offset is
                ' added, as blk_dsp does.
                wx = cbdy.bl(bno).e.Gx + (Sh_Blk(shno).Bb - Sh_Blk(shno).px(zno))
                wy = cbdy.bl(bno).e.Gy + Sh_Blk(shno).py(zno)
            End If
        ElseIf cbdy.bl(bno).a.Tp = 5 Then
            wx = cbdy.bl(bno).d.xdmy(zno)
            wy = cbdy.bl(bno).d.ydmy(zno)
        Else
            ' This branch covers Tp 2, Tp 3 and any other code not matched above, reading the
            ' a.xdmy and a.ydmy arrays.
            wx = cbdy.bl(bno).a.xdmy(zno)
            wy = cbdy.bl(bno).a.ydmy(zno)
        End If
    End Sub

    ''' <summary>
    ''' Derives block No's vertex arrays from its dimensions, Gx and Gy. The results are what
    ''' blk_dsp draws, what blk_check measures and what the selection functions search. It must run
    ''' again whenever a dimension changes. Tp 0 and Tp 6 points are not touched here.
    ''' </summary>
    Public Sub blk_point(ByVal No As Integer)
        Dim i, j, k As Integer
        Dim d1 As Double
        Dim ang As Double
        Dim xa, ya As Double
        Dim xb, yb As Double

        ' The four corners of a width x(0) by height y(0) rectangle go into slots 10 to 13,
        ' running clockwise from bottom-left. Example: Gx = 2, Gy = 1, x(0) = 3 and y(0) = 4 give
        ' (2,1), (2,5), (5,5) and (5,1).
        If cbdy.bl(No).a.Tp = 1 Or cbdy.bl(No).a.Tp = 7 Then
            cbdy.bl(No).b.x(10) = cbdy.bl(No).b.Gx
            cbdy.bl(No).b.y(10) = cbdy.bl(No).b.Gy
            cbdy.bl(No).b.x(11) = cbdy.bl(No).b.Gx
            cbdy.bl(No).b.y(11) = cbdy.bl(No).b.Gy + cbdy.bl(No).b.y(0)
            cbdy.bl(No).b.x(12) = cbdy.bl(No).b.Gx + cbdy.bl(No).b.x(0)
            cbdy.bl(No).b.y(12) = cbdy.bl(No).b.Gy + cbdy.bl(No).b.y(0)
            cbdy.bl(No).b.x(13) = cbdy.bl(No).b.Gx + cbdy.bl(No).b.x(0)
            cbdy.bl(No).b.y(13) = cbdy.bl(No).b.Gy

        ElseIf cbdy.bl(No).a.Tp = 2 Then      'べた基礎
            ' With no recesses the block is left exactly as it was, including npdmy and nhdmy.
            If cbdy.bl(No).a.nb = 0 Then GoTo end_blk_point
            ' Swa = 5 zeroes h(2), b(1) and S(2) in the block itself, so a caller that later reads
            ' them sees zeros.
            If cbdy.bl(No).a.Swa = 5 Then
                cbdy.bl(No).a.h(2) = 0.0#
                cbdy.bl(No).a.b(1) = 0.0#
                cbdy.bl(No).a.S(2) = 0.0#
            End If

            ' The outline starts at the block origin and is built left side first, then the top,
            ' then the right side. j always counts the points written so far.
            cbdy.bl(No).a.xdmy(0) = cbdy.bl(No).a.Gx
            cbdy.bl(No).a.ydmy(0) = cbdy.bl(No).a.Gy
            ' Swa 1 and 3 step up by h(2), run across to b(1) - S(2) and chamfer up to (b(1), h(2)
            ' + S(2)), leaving four points written.
            If cbdy.bl(No).a.Swa = 1 Or cbdy.bl(No).a.Swa = 3 Then

                cbdy.bl(No).a.xdmy(1) = cbdy.bl(No).a.Gx
                cbdy.bl(No).a.ydmy(1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) - cbdy.bl(No).a.S(2)
                cbdy.bl(No).a.ydmy(2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(3) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(3) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)
                j = 4
            ElseIf cbdy.bl(No).a.Swa = 2 Or cbdy.bl(No).a.Swa = 4 Then
                ' Swa 2 and 4 rise by h(2) and then take a single sloped edge to (b(1), h(2) +
                ' S(2)), leaving three points written.
                cbdy.bl(No).a.xdmy(1) = cbdy.bl(No).a.Gx
                cbdy.bl(No).a.ydmy(1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)
                j = 3
            Else
                j = 1
            End If
            ' The top edge starts at x = Gx + b(1) for Swa up to 4 and at x = Gx otherwise. It
            ' sits at height h(0) and is b(0) wide.
            If cbdy.bl(No).a.Swa <= 4 Then
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
            Else
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx
            End If
            cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

            cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(0)
            cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.ydmy(j)
            j = j + 2

            ' For Swa 1 and 6 the right side mirrors the stepped left side in five points, ending
            ' back at the x where the top edge ended and at height Gy.
            If cbdy.bl(No).a.Swa = 1 Or cbdy.bl(No).a.Swa = 6 Then

                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)

                cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.S(2)
                cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 2) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 3) = cbdy.bl(No).a.xdmy(j + 2)
                cbdy.bl(No).a.ydmy(j + 3) = cbdy.bl(No).a.Gy

                cbdy.bl(No).a.xdmy(j + 4) = cbdy.bl(No).a.xdmy(j)
                cbdy.bl(No).a.ydmy(j + 4) = cbdy.bl(No).a.Gy
                j = j + 5
            ElseIf cbdy.bl(No).a.Swa = 2 Or cbdy.bl(No).a.Swa = 7 Then
                ' For Swa 2 and 7 the right side mirrors the sloped left side in four points.
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)

                cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 2) = cbdy.bl(No).a.xdmy(j + 1)
                cbdy.bl(No).a.ydmy(j + 2) = cbdy.bl(No).a.Gy

                cbdy.bl(No).a.xdmy(j + 3) = cbdy.bl(No).a.xdmy(j)
                cbdy.bl(No).a.ydmy(j + 3) = cbdy.bl(No).a.Gy
                j = j + 4

            Else
                ' Any other Swa drops straight from the end of the top edge to Gy.
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy

                j = j + 1
            End If
            ' For Swa up to 4 a final point at (Gx + b(1), Gy) closes the bottom edge before the
            ' outline returns to point 0.
            If cbdy.bl(No).a.Swa <= 4 Then
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy
                j = j + 1
            End If

            ' npdmy is the outline length. Example: Swa = 5, Gx = Gy = 0, b(0) = 5 and h(0) = 2
            ' give (0,0), (0,2), (5,2) and (5,0), so npdmy = 4.
            cbdy.bl(No).a.npdmy = j

            ' nb recess groups of six points follow the outline. Each recess runs down from h(0)
            ' to h(1) + S(1), chamfers by S(0) at the bottom, is bs(i) wide and rises back to
            ' h(0).
            For i = 0 To cbdy.bl(No).a.nb - 1

                k = j + i * 6

                If i = 0 Then
                    d1 = 0.0#
                Else
                    ' d1 is the running left offset of recess i: the sum of the earlier widths
                    ' plus one gap b(3) per earlier recess. Example: b(2) = 1, b(3) = 0.5 and bs =
                    ' (2, 3) put recess 0 at offset 1 and recess 1 at 1 + 2 + 0.5 = 3.5 (before
                    ' b(1) and Gx).
                    d1 = d1 + cbdy.bl(No).a.bs(i - 1) + cbdy.bl(No).a.b(3)
                End If

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1
                Else
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1
                End If

                cbdy.bl(No).a.ydmy(k) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 1) = cbdy.bl(No).a.xdmy(k)
                cbdy.bl(No).a.ydmy(k + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1) + cbdy.bl(No).a.S(1)

                cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.xdmy(k + 1) + cbdy.bl(No).a.S(0)
                cbdy.bl(No).a.ydmy(k + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1)

                cbdy.bl(No).a.xdmy(k + 3) = cbdy.bl(No).a.xdmy(k + 1) + cbdy.bl(No).a.bs(i) - cbdy.bl(No).a.S(0)
                cbdy.bl(No).a.ydmy(k + 3) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1)

                cbdy.bl(No).a.xdmy(k + 4) = cbdy.bl(No).a.xdmy(k + 1) + cbdy.bl(No).a.bs(i)
                cbdy.bl(No).a.ydmy(k + 4) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1) + cbdy.bl(No).a.S(1)
                cbdy.bl(No).a.xdmy(k + 5) = cbdy.bl(No).a.xdmy(k + 4)
                cbdy.bl(No).a.ydmy(k + 5) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)
            Next i

            j = j + cbdy.bl(No).a.nb * 6

            ' A second set of six points per recess holds the pairs that blk_dsp draws dotted.
            ' They form verticals at the chamfer ends, from h(0) to h(1), and a horizontal at h(1)
            ' + S(1) across the full width.
            For i = 0 To cbdy.bl(No).a.nb - 1
                k = j + i * 6
                If i = 0 Then
                    d1 = 0.0#
                Else
                    d1 = d1 + cbdy.bl(No).a.bs(i - 1) + cbdy.bl(No).a.b(3)
                End If

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.S(0)
                Else
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.S(0)
                End If
                cbdy.bl(No).a.ydmy(k) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 1) = cbdy.bl(No).a.xdmy(k)
                cbdy.bl(No).a.ydmy(k + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1)

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.bs(i) - cbdy.bl(No).a.S(0)
                Else
                    cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.bs(i) - cbdy.bl(No).a.S(0)
                End If
                cbdy.bl(No).a.ydmy(k + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 3) = cbdy.bl(No).a.xdmy(k + 2)
                cbdy.bl(No).a.ydmy(k + 3) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1)

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k + 4) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1
                Else
                    cbdy.bl(No).a.xdmy(k + 4) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1
                End If

                cbdy.bl(No).a.ydmy(k + 4) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1) + cbdy.bl(No).a.S(1)
                cbdy.bl(No).a.xdmy(k + 5) = cbdy.bl(No).a.xdmy(k + 4) + cbdy.bl(No).a.bs(i)
                cbdy.bl(No).a.ydmy(k + 5) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(1) + cbdy.bl(No).a.S(1)
            Next i

            j = j + cbdy.bl(No).a.nb * 6
            ' nhdmy ends up as npdmy + 12 * nb, which is the end index that both blk_dsp and
            ' cal_blk_sted rely on.
            cbdy.bl(No).a.nhdmy = j

        ElseIf cbdy.bl(No).a.Tp = 3 Then
            ' Tp 3 builds the same outline as Tp 2. The recess groups, however, are plain
            ' verticals down to Gy with four points each.
            If cbdy.bl(No).a.nb = 0 Then GoTo end_blk_point
            If cbdy.bl(No).a.Swa = 5 Then
                cbdy.bl(No).a.h(2) = 0.0#
                cbdy.bl(No).a.b(1) = 0.0#
                cbdy.bl(No).a.S(2) = 0.0#
            End If

            cbdy.bl(No).a.xdmy(0) = cbdy.bl(No).a.Gx
            cbdy.bl(No).a.ydmy(0) = cbdy.bl(No).a.Gy
            If cbdy.bl(No).a.Swa = 1 Or cbdy.bl(No).a.Swa = 3 Then

                cbdy.bl(No).a.xdmy(1) = cbdy.bl(No).a.Gx
                cbdy.bl(No).a.ydmy(1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) - cbdy.bl(No).a.S(2)
                cbdy.bl(No).a.ydmy(2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(3) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(3) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)
                j = 4
            ElseIf cbdy.bl(No).a.Swa = 2 Or cbdy.bl(No).a.Swa = 4 Then
                cbdy.bl(No).a.xdmy(1) = cbdy.bl(No).a.Gx
                cbdy.bl(No).a.ydmy(1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)
                j = 3
            Else
                j = 1
            End If
            If cbdy.bl(No).a.Swa <= 4 Then
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
            Else
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx
            End If
            cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

            cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(0)
            cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.ydmy(j)
            j = j + 2

            If cbdy.bl(No).a.Swa = 1 Or cbdy.bl(No).a.Swa = 6 Then

                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)

                cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.S(2)
                cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 2) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 3) = cbdy.bl(No).a.xdmy(j + 2)
                cbdy.bl(No).a.ydmy(j + 3) = cbdy.bl(No).a.Gy

                cbdy.bl(No).a.xdmy(j + 4) = cbdy.bl(No).a.xdmy(j)
                cbdy.bl(No).a.ydmy(j + 4) = cbdy.bl(No).a.Gy
                j = j + 5
            ElseIf cbdy.bl(No).a.Swa = 2 Or cbdy.bl(No).a.Swa = 7 Then
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2) + cbdy.bl(No).a.S(2)

                cbdy.bl(No).a.xdmy(j + 1) = cbdy.bl(No).a.xdmy(j) + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j + 1) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(2)

                cbdy.bl(No).a.xdmy(j + 2) = cbdy.bl(No).a.xdmy(j + 1)
                cbdy.bl(No).a.ydmy(j + 2) = cbdy.bl(No).a.Gy

                cbdy.bl(No).a.xdmy(j + 3) = cbdy.bl(No).a.xdmy(j)
                cbdy.bl(No).a.ydmy(j + 3) = cbdy.bl(No).a.Gy
                j = j + 4

            Else
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.xdmy(j - 1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy

                j = j + 1
            End If
            ' Tp 3 adds the closing bottom point for every Swa except 5, whereas Tp 2 adds it only
            ' for Swa up to 4.
            If cbdy.bl(No).a.Swa <> 5 Then
                cbdy.bl(No).a.xdmy(j) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1)
                cbdy.bl(No).a.ydmy(j) = cbdy.bl(No).a.Gy
                j = j + 1
            End If

            cbdy.bl(No).a.npdmy = j

            ' Each group holds two verticals, from h(0) down to Gy, at the recess's left edge and
            ' at its left edge plus bs(i).
            For i = 0 To cbdy.bl(No).a.nb - 1

                k = j + i * 4

                If i = 0 Then
                    d1 = 0.0#
                Else
                    d1 = d1 + cbdy.bl(No).a.bs(i - 1) + cbdy.bl(No).a.b(3)
                End If

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1
                Else
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1
                End If

                cbdy.bl(No).a.ydmy(k) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 1) = cbdy.bl(No).a.xdmy(k)
                cbdy.bl(No).a.ydmy(k + 1) = cbdy.bl(No).a.Gy

                cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.xdmy(k + 1) + cbdy.bl(No).a.bs(i)
                cbdy.bl(No).a.ydmy(k + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 3) = cbdy.bl(No).a.xdmy(k + 2)
                cbdy.bl(No).a.ydmy(k + 3) = cbdy.bl(No).a.Gy

            Next i

            j = j + cbdy.bl(No).a.nb * 4

            ' The second set of four points per recess gives two verticals inset by S(0), which
            ' blk_dsp draws dotted.
            For i = 0 To cbdy.bl(No).a.nb - 1

                k = j + i * 4

                If i = 0 Then
                    d1 = 0.0#
                Else
                    d1 = d1 + cbdy.bl(No).a.bs(i - 1) + cbdy.bl(No).a.b(3)
                End If

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.S(0)
                Else
                    cbdy.bl(No).a.xdmy(k) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.S(0)
                End If
                cbdy.bl(No).a.ydmy(k) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 1) = cbdy.bl(No).a.xdmy(k)
                cbdy.bl(No).a.ydmy(k + 1) = cbdy.bl(No).a.Gy

                If cbdy.bl(No).a.Swa <= 4 Then
                    cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.bs(i) - cbdy.bl(No).a.S(0)
                Else
                    cbdy.bl(No).a.xdmy(k + 2) = cbdy.bl(No).a.Gx + cbdy.bl(No).a.b(2) + d1 + cbdy.bl(No).a.bs(i) - cbdy.bl(No).a.S(0)
                End If
                cbdy.bl(No).a.ydmy(k + 2) = cbdy.bl(No).a.Gy + cbdy.bl(No).a.h(0)

                cbdy.bl(No).a.xdmy(k + 3) = cbdy.bl(No).a.xdmy(k + 2)
                cbdy.bl(No).a.ydmy(k + 3) = cbdy.bl(No).a.Gy

            Next i
            j = j + cbdy.bl(No).a.nb * 4
            ' For Tp 3, nhdmy ends up as npdmy + 8 * nb.
            cbdy.bl(No).a.nhdmy = j

        ElseIf cbdy.bl(No).a.Tp = 4 Then      '短形の場合

            ' The left side leans by Hh * kb, and the top and bottom are both Bb wide. Example: Gx
            ' = Gy = 0, Hh = 2, kb = 0.5 and Bb = 3 give (0,0), (1,2), (4,2) and (3,0).
            cbdy.bl(No).c.x(0) = cbdy.bl(No).c.Gx
            cbdy.bl(No).c.y(0) = cbdy.bl(No).c.Gy
            cbdy.bl(No).c.x(1) = cbdy.bl(No).c.Gx + cbdy.bl(No).c.Hh * cbdy.bl(No).c.kb
            cbdy.bl(No).c.y(1) = cbdy.bl(No).c.Gy + cbdy.bl(No).c.Hh
            cbdy.bl(No).c.x(2) = cbdy.bl(No).c.x(1) + cbdy.bl(No).c.Bb
            cbdy.bl(No).c.y(2) = cbdy.bl(No).c.Gy + cbdy.bl(No).c.Hh
            cbdy.bl(No).c.x(3) = cbdy.bl(No).c.Gx + cbdy.bl(No).c.Bb
            cbdy.bl(No).c.y(3) = cbdy.bl(No).c.Gy

        ElseIf cbdy.bl(No).a.Tp = 5 Then      'ノッチ
            cbdy.bl(No).d.xdmy(0) = cbdy.bl(No).d.Gx
            cbdy.bl(No).d.ydmy(0) = cbdy.bl(No).d.Gy
            If cbdy.bl(No).d.Swa = 3 Then
                cbdy.bl(No).d.xdmy(1) = cbdy.bl(No).d.xdmy(0)
                cbdy.bl(No).d.ydmy(1) = cbdy.bl(No).d.ydmy(0) + cbdy.bl(No).d.h(2)

                cbdy.bl(No).d.xdmy(2) = cbdy.bl(No).d.xdmy(1) + cbdy.bl(No).d.b(2)
                cbdy.bl(No).d.ydmy(2) = cbdy.bl(No).d.ydmy(0) + cbdy.bl(No).d.h(0)

                ' ang is measured from vertical along the edge from point 1 to point 2, assuming
                ' h(0) > h(2). (cos ang, -sin ang) is then the unit normal to that edge, pointing
                ' down and to the right.
                ang = Math.Atan(cbdy.bl(No).d.b(2) / (cbdy.bl(No).d.h(0) - cbdy.bl(No).d.h(2)))

                ' Points 3 and 4 step along that normal by b(1) and then by S(0). Each step is
                ' rounded to 0.001 before the next step uses it.
                cbdy.bl(No).d.xdmy(3) = cbdy.bl(No).d.xdmy(2) + cbdy.bl(No).d.b(1) * Math.Cos(ang)
                cbdy.bl(No).d.ydmy(3) = cbdy.bl(No).d.ydmy(2) - cbdy.bl(No).d.b(1) * Math.Sin(ang)

                cbdy.bl(No).d.xdmy(3) = funMarume(cbdy.bl(No).d.xdmy(3), 0.001, 0)
                cbdy.bl(No).d.ydmy(3) = funMarume(cbdy.bl(No).d.ydmy(3), 0.001, 0)

                cbdy.bl(No).d.xdmy(4) = cbdy.bl(No).d.xdmy(3) + cbdy.bl(No).d.S(0) * Math.Cos(ang)
                cbdy.bl(No).d.ydmy(4) = cbdy.bl(No).d.ydmy(3) - cbdy.bl(No).d.S(0) * Math.Sin(ang)

                cbdy.bl(No).d.xdmy(4) = funMarume(cbdy.bl(No).d.xdmy(4), 0.001, 0)
                cbdy.bl(No).d.ydmy(4) = funMarume(cbdy.bl(No).d.ydmy(4), 0.001, 0)

                cbdy.bl(No).d.xdmy(5) = cbdy.bl(No).d.xdmy(0) + cbdy.bl(No).d.b(0)
                cbdy.bl(No).d.ydmy(5) = cbdy.bl(No).d.ydmy(4)

                cbdy.bl(No).d.xdmy(6) = cbdy.bl(No).d.xdmy(5)
                cbdy.bl(No).d.ydmy(6) = cbdy.bl(No).d.ydmy(0) + cbdy.bl(No).d.h(1) + cbdy.bl(No).d.S(0)

                cbdy.bl(No).d.xdmy(7) = cbdy.bl(No).d.xdmy(6)
                cbdy.bl(No).d.ydmy(7) = cbdy.bl(No).d.ydmy(6) - cbdy.bl(No).d.S(0)

                cbdy.bl(No).d.xdmy(8) = cbdy.bl(No).d.xdmy(7)
                cbdy.bl(No).d.ydmy(8) = cbdy.bl(No).d.ydmy(0)

                ' Only points 0 to 8 form the drawn outline. Points 9 to 14 are construction
                ' points used by blk_dsp's inner lines and by later steps here.
                cbdy.bl(No).d.npdmy = 9

                ' funCal_vrt gives point 1 shifted by b(1) along the same normal, so the line from
                ' point 3 through it runs parallel to edge 1–2. funCal_hrz only extends that line
                ' by 1 to get a second point.
                funCal_vrt(cbdy.bl(No).d.xdmy(2), cbdy.bl(No).d.ydmy(2), cbdy.bl(No).d.xdmy(1), cbdy.bl(No).d.ydmy(1), cbdy.bl(No).d.b(1), xa, ya)

                funCal_hrz(cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), xa, ya, 1.0#, xb, yb)

                ' The ±100 endpoints only set a horizontal direction. Because the return code is
                ' ignored, the intersection with height ydmy(6) is taken on the full lines, and
                ' the result is point 9.
                funCal_ktn(-100.0#, cbdy.bl(No).d.ydmy(6), 100.0#, cbdy.bl(No).d.ydmy(6), cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), xb, yb, xa, ya)

                cbdy.bl(No).d.xdmy(9) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(9) = funMarume(ya, 0.001, 0)

                funCal_vrt(cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), cbdy.bl(No).d.xdmy(9), cbdy.bl(No).d.ydmy(9), cbdy.bl(No).d.S(0), xa, ya)

                funCal_hrz(cbdy.bl(No).d.xdmy(4), cbdy.bl(No).d.ydmy(4), xa, ya, 1.0#, xb, yb)

                funCal_ktn(-100.0#, cbdy.bl(No).d.ydmy(7), 100.0#, cbdy.bl(No).d.ydmy(7), cbdy.bl(No).d.xdmy(4), cbdy.bl(No).d.ydmy(4), xb, yb, xa, ya)

                cbdy.bl(No).d.xdmy(10) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(10) = funMarume(ya, 0.001, 0)

                funCal_ktn(cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), cbdy.bl(No).d.xdmy(9), cbdy.bl(No).d.ydmy(9), cbdy.bl(No).d.xdmy(7), cbdy.bl(No).d.ydmy(7), cbdy.bl(No).d.xdmy(10), cbdy.bl(No).d.ydmy(10), xa, ya)

                cbdy.bl(No).d.xdmy(11) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(11) = funMarume(ya, 0.001, 0)

                funCal_ktn(cbdy.bl(No).d.xdmy(6), cbdy.bl(No).d.ydmy(6), cbdy.bl(No).d.xdmy(9), cbdy.bl(No).d.ydmy(9), cbdy.bl(No).d.xdmy(4), cbdy.bl(No).d.ydmy(4), cbdy.bl(No).d.xdmy(10), cbdy.bl(No).d.ydmy(10), xa, ya)

                cbdy.bl(No).d.xdmy(12) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(12) = funMarume(ya, 0.001, 0)

                funCal_ktn(cbdy.bl(No).d.xdmy(1), cbdy.bl(No).d.ydmy(1), cbdy.bl(No).d.xdmy(2), cbdy.bl(No).d.ydmy(2), cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), cbdy.bl(No).d.xdmy(0), cbdy.bl(No).d.ydmy(3), xa, ya)

                cbdy.bl(No).d.xdmy(13) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(13) = funMarume(ya, 0.001, 0)

                funCal_ktn(cbdy.bl(No).d.xdmy(3), cbdy.bl(No).d.ydmy(3), cbdy.bl(No).d.xdmy(11), cbdy.bl(No).d.ydmy(11), cbdy.bl(No).d.xdmy(4), cbdy.bl(No).d.ydmy(4), cbdy.bl(No).d.xdmy(0), cbdy.bl(No).d.ydmy(4), xa, ya)

                cbdy.bl(No).d.xdmy(14) = funMarume(xa, 0.001, 0)
                cbdy.bl(No).d.ydmy(14) = funMarume(ya, 0.001, 0)

            Else
                ' Swa = 1 gives a stepped chamfered left side with four points written. Any other
                ' Swa other than 3 gives a single sloped edge with three points written.
                If cbdy.bl(No).d.Swa = 1 Then
                    cbdy.bl(No).d.xdmy(1) = cbdy.bl(No).d.Gx
                    cbdy.bl(No).d.ydmy(1) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(3)

                    cbdy.bl(No).d.xdmy(2) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) - cbdy.bl(No).d.S(1)
                    cbdy.bl(No).d.ydmy(2) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(3)

                    cbdy.bl(No).d.xdmy(3) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3)
                    cbdy.bl(No).d.ydmy(3) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(3) + cbdy.bl(No).d.S(1)
                    j = 4
                Else
                    cbdy.bl(No).d.xdmy(1) = cbdy.bl(No).d.Gx
                    cbdy.bl(No).d.ydmy(1) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(3)

                    cbdy.bl(No).d.xdmy(2) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3)
                    cbdy.bl(No).d.ydmy(2) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(3) + cbdy.bl(No).d.S(1)
                    j = 3
                End If
                ' The top runs at h(0) from b(3) to b(3) + b(0), then drops to Gy and returns to x
                ' = b(3). The outline therefore ends with npdmy at 7 or 8.
                cbdy.bl(No).d.xdmy(j) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3)
                cbdy.bl(No).d.ydmy(j) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(0)

                cbdy.bl(No).d.xdmy(j + 1) = cbdy.bl(No).d.xdmy(j) + cbdy.bl(No).d.b(0)
                cbdy.bl(No).d.ydmy(j + 1) = cbdy.bl(No).d.ydmy(j)

                cbdy.bl(No).d.xdmy(j + 2) = cbdy.bl(No).d.xdmy(j + 1)
                cbdy.bl(No).d.ydmy(j + 2) = cbdy.bl(No).d.ydmy(0)

                cbdy.bl(No).d.xdmy(j + 3) = cbdy.bl(No).d.xdmy(0) + cbdy.bl(No).d.b(3)
                cbdy.bl(No).d.ydmy(j + 3) = cbdy.bl(No).d.ydmy(0)

                j = j + 4
                cbdy.bl(No).d.npdmy = j

                ' Four points follow the outline. They form a vertical at b(3) + b(1) from h(0)
                ' down to h(1) + S(0), a chamfer of S(0), and a horizontal at h(1) out to b(3) +
                ' b(0). nhdmy marks their end.
                cbdy.bl(No).d.xdmy(j) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(1)
                cbdy.bl(No).d.ydmy(j) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(0)
                cbdy.bl(No).d.xdmy(j + 1) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(1)
                cbdy.bl(No).d.ydmy(j + 1) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(1) + cbdy.bl(No).d.S(0)
                cbdy.bl(No).d.xdmy(j + 2) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(1) + cbdy.bl(No).d.S(0)
                cbdy.bl(No).d.ydmy(j + 2) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(1)
                cbdy.bl(No).d.xdmy(j + 3) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(0)
                cbdy.bl(No).d.ydmy(j + 3) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(1)

                j = j + 4
                cbdy.bl(No).d.nhdmy = j

                ' These two points make one more line, from the top at b(3) + b(1) + b(2) to the
                ' right edge at h(1) + h(2). No count records them, and blk_dsp reaches them as
                ' nhdmy and nhdmy + 1.
                cbdy.bl(No).d.xdmy(j) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(1) + cbdy.bl(No).d.b(2)
                cbdy.bl(No).d.ydmy(j) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(0)
                cbdy.bl(No).d.xdmy(j + 1) = cbdy.bl(No).d.Gx + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.b(0)
                cbdy.bl(No).d.ydmy(j + 1) = cbdy.bl(No).d.Gy + cbdy.bl(No).d.h(1) + cbdy.bl(No).d.h(2)

            End If

        ElseIf cbdy.bl(No).a.Tp = 8 Then         'リンクブロック
            ' The four corners come from shape points 1 to 4 plus the block position.
            If cbdy.bl(No).e.RLSw = 0 Then              '左上点の場合
                cbdy.bl(No).e.x(0) = cbdy.bl(No).e.Gx + Sh_Blk(cbdy.bl(No).e.ShbNo).px(1)
                cbdy.bl(No).e.y(0) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(1)

                cbdy.bl(No).e.x(1) = cbdy.bl(No).e.Gx + Sh_Blk(cbdy.bl(No).e.ShbNo).px(2)
                cbdy.bl(No).e.y(1) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(2)

                cbdy.bl(No).e.x(2) = cbdy.bl(No).e.Gx + Sh_Blk(cbdy.bl(No).e.ShbNo).px(3)
                cbdy.bl(No).e.y(2) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(3)

                cbdy.bl(No).e.x(3) = cbdy.bl(No).e.Gx + Sh_Blk(cbdy.bl(No).e.ShbNo).px(4)
                cbdy.bl(No).e.y(3) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(4)
            Else
                ' When mirrored, x becomes e.Bb - px, and the corners are stored in reverse order,
                ' so e.x(0) comes from shape point 4.
                cbdy.bl(No).e.x(3) = cbdy.bl(No).e.Gx + (cbdy.bl(No).e.Bb - Sh_Blk(cbdy.bl(No).e.ShbNo).px(1))
                cbdy.bl(No).e.y(3) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(1)

                cbdy.bl(No).e.x(2) = cbdy.bl(No).e.Gx + (cbdy.bl(No).e.Bb - Sh_Blk(cbdy.bl(No).e.ShbNo).px(2))
                cbdy.bl(No).e.y(2) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(2)

                cbdy.bl(No).e.x(1) = cbdy.bl(No).e.Gx + (cbdy.bl(No).e.Bb - Sh_Blk(cbdy.bl(No).e.ShbNo).px(3))
                cbdy.bl(No).e.y(1) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(3)

                cbdy.bl(No).e.x(0) = cbdy.bl(No).e.Gx + (cbdy.bl(No).e.Bb - Sh_Blk(cbdy.bl(No).e.ShbNo).px(4))
                cbdy.bl(No).e.y(0) = cbdy.bl(No).e.Gy + Sh_Blk(cbdy.bl(No).e.ShbNo).py(4)

            End If

        End If
end_blk_point:
    End Sub
    ''' <summary>
    ''' Scales Value to units of Mr and then rounds (Hh = 0) or truncates (Hh = 1) its magnitude,
    ''' keeping the sign. Hh = 9 returns Value unchanged. Example: 1.2346 with Mr = 0.001 and Hh = 0
    ''' gives Int(1234.6 + 0.501) = 1235, which is 1.235.
    ''' </summary>
    Public Function funMarume(ByVal Value As Double, ByVal Mr As Double, ByVal Hh As Integer) As Double
        Dim wvalue As Double
        Dim Kda As Double
        Dim i As Double
        If Hh = 9 Then
            wvalue = Value
            GoTo end_dan
        End If
        Value = Value / Mr
        ' Working on the magnitude makes negative numbers round the same way as positive ones, so
        ' -1.2346 gives -1.235.
        If Value < 0.0# Then
            i = -1
            Value = -Value
        Else
            i = 1
        End If
        ' Hh = 1 adds 0.001 before Fix, so a quotient just below a whole number, such as 4.9995,
        ' truncates up to 5. Any Hh other than 0, 1 or 9 leaves Kda at 0, so the result is 0.
        If Hh = 0 Then
            Kda = Int(Value + 0.501)
        ElseIf Hh = 1 Then
            Kda = Fix(Value + 0.001)
        End If
        wvalue = Kda * i * Mr
end_dan:
        funMarume = wvalue
    End Function
    ''' <summary>
    ''' Returns in xk and yk the point at distance rl from B along the normal to line A–B, which is
    ''' (ya - yb, xb - xa) scaled to length rl. Example: A = (0,0), B = (1,0) and rl = 2 give (1,2).
    ''' The function returns 0, or -1 when A and B coincide, in which case xk and yk are untouched.
    ''' </summary>
    Public Function funCal_vrt(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal rl As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        Dim a As Double, c As Double
        a = Math.Sqrt((xa - xb) * (xa - xb) + (ya - yb) * (ya - yb))
        If Math.Abs(a) < 0.0000000001 Then
            funCal_vrt = -1
            Exit Function
        End If
        c = rl / a
        xk = xb * (1.0# - c) + c * (xb - yb + ya)
        yk = yb * (1.0# - c) + c * (yb - xa + xb)
        funCal_vrt = 0
    End Function
    ''' <summary>
    ''' Returns the point on the line from A through B that lies rl beyond B. Example: A = (0,0), B
    ''' = (3,4) and rl = 1 give c = 1.2 and (3.6, 4.8). The function returns -1 without writing when
    ''' A and B coincide.
    ''' </summary>
    Public Function funCal_hrz(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal rl As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        Dim a As Double, c As Double
        a = Math.Sqrt((xa - xb) * (xa - xb) + (ya - yb) * (ya - yb))
        If Math.Abs(a) < 0.0000000001 Then
            funCal_hrz = -1
            Exit Function
        End If
        c = (a + rl) / a
        xk = xa * (1.0# - c) + c * xb
        yk = ya * (1.0# - c) + c * yb
        funCal_hrz = 0
    End Function
    ''' <summary>
    ''' Intersects line A–B with line C–D using cross products. r1 is the parameter along A–B and r2
    ''' the parameter along C–D. Example: A = (0,0), B = (2,0), C = (1,-1) and D = (1,1) give a1 =
    ''' 4, d1 = 2, r1 = 0.5 and the point (1,0), with a return of 0.
    ''' </summary>
    Public Function funCal_ktn(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal xc As Double, ByVal yc As Double, ByVal xd As Double, ByVal yd As Double, ByRef xk As Double, ByRef yk As Double) As Integer
        Dim a1, a2, d1, d2, r1, r2 As Double
        a1 = funCal_vec2(xa, ya, xb, yb, xc, yc, xd, yd)
        a2 = funCal_vec2(xc, yc, xd, yd, xa, ya, xb, yb)
        d1 = funCal_vec2(xa, ya, xc, yc, xc, yc, xd, yd)
        d2 = funCal_vec2(xc, yc, xa, ya, xa, ya, xb, yb)
        ' A cross product near zero means the lines are parallel. The function then returns -1 and
        ' leaves xk and yk untouched.
        If Math.Abs(a1) < 0.0000000001 Then
            funCal_ktn = -1
            Exit Function
        End If
        r1 = d1 / a1
        r2 = d2 / a2
        ' The point is computed from whichever parameter is smaller in magnitude. Both formulas
        ' give the same point in exact arithmetic.
        If Math.Abs(r1) <= Math.Abs(r2) Then
            xk = xa * (1.0# - r1) + r1 * xb
            yk = ya * (1.0# - r1) + r1 * yb
        Else
            xk = xc * (1.0# - r2) + r2 * xd
            yk = yc * (1.0# - r2) + r2 * yd
        End If
        funCal_ktn = 0
        ' The return value adds 1 when the point lies outside segment A–B and 2 when it lies
        ' outside segment C–D, so 3 means it lies outside both. The point itself is still written
        ' in every case.
        If (r1 < 0.0# Or r1 > 1.0#) Then funCal_ktn = funCal_ktn + 1
        If (r2 < 0.0# Or r2 > 1.0#) Then funCal_ktn = funCal_ktn + 2

    End Function

    ''' <summary>
    ''' This is the 2-D cross product of vectors B - A and D - C. It is zero when the vectors are
    ''' parallel, and its sign gives their turning direction.
    ''' </summary>
    Public Function funCal_vec2(ByVal xa As Double, ByVal ya As Double, ByVal xb As Double, ByVal yb As Double, ByVal xc As Double, ByVal yc As Double, ByVal xd As Double, ByVal yd As Double) As Double
        funCal_vec2 = (xb - xa) * (yd - yc) - (yb - ya) * (xd - xc)
    End Function
    ''' <summary>
    ''' Sets block No's label point (bx, by), which blkno_dsp draws and sel_pnt searches. It must
    ''' run after the block's dimensions or position change.
    ''' </summary>
    Public Sub blk_mid_pnt(ByVal No As Integer)
        If cbdy.bl(No).a.Tp = 0 Or cbdy.bl(No).a.Tp = 6 Then
            If cbdy.bl(No).b.Np > 0 Then
                Dim i As Integer
                Dim xx As Double = 0.0#
                Dim yy As Double = 0.0#
                Dim c As Integer = 0
                ' Unset points are left out of the sum and of the divisor. Example: points (0,0),
                ' (2,0), (2,2), (0,2) with Gx = Gy = 0 give (1, 1).
                For i = 0 To cbdy.bl(No).b.Np - 1
                    If Not (cbdy.bl(No).b.x(i) = 9999.0# Or cbdy.bl(No).b.y(i) = 9999.0#) Then
                        xx = xx + cbdy.bl(No).b.x(i) + cbdy.bl(No).b.Gx
                        yy = yy + cbdy.bl(No).b.y(i) + cbdy.bl(No).b.Gy
                        c = c + 1
                    End If
                Next i
                ' If every point is skipped, c stays 0, the divisor becomes 1, and the label lands
                ' at (0,0).
                cbdy.bl(No).b.bx = xx / Math.Max(c, 1)
                cbdy.bl(No).b.by = yy / Math.Max(c, 1)
            End If

        ElseIf cbdy.bl(No).a.Tp = 1 Or cbdy.bl(No).a.Tp = 7 Then
            ' For Tp 1 and Tp 7 the label point is the centre of the x(0) by y(0) rectangle that
            ' starts at Gx, Gy.
            cbdy.bl(No).b.bx = cbdy.bl(No).b.x(0) * 0.5 + cbdy.bl(No).b.Gx
            cbdy.bl(No).b.by = cbdy.bl(No).b.y(0) * 0.5 + cbdy.bl(No).b.Gy
        ElseIf cbdy.bl(No).a.Tp = 2 Or cbdy.bl(No).a.Tp = 3 Then
            If cbdy.bl(No).a.Swa = 5 Then
                ' With Swa = 5 the top starts at Gx, so the label is centred on b(0) without the
                ' b(1) shift used by the other Swa values.
                cbdy.bl(No).a.bx = cbdy.bl(No).a.b(0) * 0.5 + cbdy.bl(No).a.Gx
                cbdy.bl(No).a.by = cbdy.bl(No).a.h(0) * 0.5 + cbdy.bl(No).a.Gy
            Else
                cbdy.bl(No).a.bx = cbdy.bl(No).a.b(0) * 0.5 + cbdy.bl(No).a.b(1) + cbdy.bl(No).a.Gx

                cbdy.bl(No).a.by = cbdy.bl(No).a.h(0) * 0.5 + cbdy.bl(No).a.Gy
            End If
        ElseIf cbdy.bl(No).a.Tp = 4 Then
            ' For Tp 4 the label x uses the average of the bottom width Bb and the top's right end
            ' Bb + Hh * kb. Example: Bb = 3, Hh = 2 and kb = 0.5 give bx = Gx + 2 and by = Gy + 1.
            cbdy.bl(No).c.bx = cbdy.bl(No).c.Gx + (cbdy.bl(No).c.Bb + cbdy.bl(No).c.Hh * cbdy.bl(No).c.kb) * 0.5
            cbdy.bl(No).c.by = cbdy.bl(No).c.Gy + cbdy.bl(No).c.Hh * 0.5
        ElseIf cbdy.bl(No).a.Tp = 5 Then
            cbdy.bl(No).d.bx = cbdy.bl(No).d.b(0) * 0.5 + cbdy.bl(No).d.b(3) + cbdy.bl(No).d.Gx
            cbdy.bl(No).d.by = cbdy.bl(No).d.h(0) * 0.5 + cbdy.bl(No).d.Gy
        ElseIf cbdy.bl(No).a.Tp = 8 Then     'リンクブロック
            If cbdy.bl(No).e.RLSw = 0 Then
                cbdy.bl(No).e.bx = cbdy.bl(No).e.Cx
                cbdy.bl(No).e.by = cbdy.bl(No).e.Cy
            Else
                ' The mirrored label reflects Cx within the block width. Example: Gx = 10, Bb = 4
                ' and Cx = 11 give bx = 10 + 4 - 1 = 13.
                cbdy.bl(No).e.bx = cbdy.bl(No).e.Gx + cbdy.bl(No).e.Bb - (cbdy.bl(No).e.Cx - cbdy.bl(No).e.Gx)
                cbdy.bl(No).e.by = cbdy.bl(No).e.Cy
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws the two point series of csp. Series 0 is aqua and series 1 is lime. Each point gets a
    ''' 3-pixel tick of three short strokes and a 1-based number to its left.
    ''' </summary>
    Public Sub line_p_disp(ByVal g As Graphics)
        Dim i, j As Integer
        Dim tx, ty As Long
        Dim a As String

        Dim b = New SolidBrush(Color.Aqua)
        Dim f As New System.Drawing.Font("Arial", 9)
        Dim pn As Pen
        pn = New Pen(Color.Aqua, 1)

        For j = 0 To 1
            If j = 1 Then
                b.Color = Color.Lime
                pn.Dispose()
                ' The first pen is disposed before it is replaced, so only the second pen remains
                ' for the final Dispose.
                pn = New Pen(Color.Lime, 1)
            End If
            For i = 0 To csp.Np(j) - 1
                tx = Fix((csp.xx(j, i) - x_min) * D_scl)
                ty = Fix((y_max - csp.yy(j, i)) * D_scl)
                g.DrawLine(pn, tx - 1, ty - 1, tx + 1, ty - 1)
                g.DrawLine(pn, tx - 1, ty, tx + 1, ty)
                g.DrawLine(pn, tx - 1, ty + 1, tx + 1, ty + 1)
                ' Str puts a leading space before positive numbers, which the 14-pixel left shift
                ' allows for.
                a = Str(i + 1)
                g.DrawString(a, f, b, tx - 14, ty - 7)
            Next i
        Next j
        pn.Dispose() : b.Dispose() : f.Dispose()

    End Sub
    ''' <summary>
    ''' Returns the index of the csp series-Tp point nearest (gmx, gmy) within gosa, or -1 if there
    ''' is none. It narrows the distance the same way sel_pnt does, so on a tie the later index
    ''' wins.
    ''' </summary>
    Public Function sel_spt(ByVal gmx As Double, ByVal gmy As Double, ByVal gosa As Double, ByVal Tp As Integer)
        Dim i As Integer
        Dim ap, op, dis1, dis2 As Double
        sel_spt = -1
        dis1 = gosa
        dis2 = gosa * gosa
        For i = 0 To csp.Np(Tp) - 1
            ap = Math.Abs(csp.xx(Tp, i) - gmx)
            If ap <= dis1 Then
                op = Math.Abs(csp.yy(Tp, i) - gmy)
                If op <= dis1 Then
                    Dim j As Double
                    j = ap * ap + op * op
                    If j <= dis2 Then
                        sel_spt = i
                        dis1 = Math.Sqrt(j)
                        dis2 = j
                    End If
                End If
            End If
        Next i
    End Function

End Module
