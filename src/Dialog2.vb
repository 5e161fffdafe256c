''' <summary>
''' A dialog that loads surface points, up to three layer-weight rows and up to five load rows from
''' the shared cthk, cjsk and ccnt stores into text boxes and three grids, lets the user edit them,
''' and writes everything back to those stores only in OK_Button_Click. Load compacts stored slots
''' into the Tkj, Tnj and Jkj working arrays with counts Tkjs, Tnjs and Jkjs, and the grid handlers
''' keep those arrays in step with the cells. The radio-button handler and the GRID1 handlers write
''' cthk.tk and Tkj at once and redraw Form1, so Cancel must rebuild Tkj from cthk and restore
''' cthk.tk from Org_tsw.
''' </summary>
Public Class Dialog2
    ''' <summary>
    ''' Working copy of the GRID2 rows; only slots 0 to 2 are read or written, matching the grid's
    ''' three rows.
    ''' </summary>
    Private Tnj(3) As tanjyu
    ''' <summary>
    ''' Working copy of the GRID3 rows; only slots 0 to 4 are read or written, matching the grid's
    ''' five rows.
    ''' </summary>
    Private Jkj(5) As jyousai
    ''' <summary>
    ''' Tnjs and Jkjs count the leading rows in Tnj and Jkj that hold data; slots at or past the
    ''' count are ignored by OK and zeroed in the shared arrays.
    ''' </summary>
    Private Tnjs As Integer
    Private Jkjs As Integer
    ''' <summary>
    ''' The value of cthk.tk when the dialog loaded, so Cancel can undo the live change made by the
    ''' mode radio buttons.
    ''' </summary>
    Private Org_tsw As Integer

    ''' <summary>
    ''' Validates, then copies every control and working array into cthk, cjsk and ccnt; any
    ''' validation failure returns before anything is written, leaving the dialog open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Layer weights are checked only in the Opt_0402 mode: each row needs both weights at
        ' 0.0001 or more, and at least one row must exist, since Load treats a row with both
        ' weights zero as absent.
        If Opt_0401.Checked = False Then
            For i = 0 To Tnjs - 1
                If Tnj(i).kuutyuu < 0.0001 Or Tnj(i).suityuu < 0.0001 Then
                    MessageBox.Show("盛土層の単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            Next
            If Tnjs = 0 Then
                MessageBox.Show("盛土層の単位体積重量が設定されていません。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        ' Each mode has its own pair of load boxes and slope box, so the values saved come only
        ' from the boxes of the selected mode; the other mode's boxes are discarded.
        If Opt_0401.Checked = True Then
            cthk.tk = 0
            cjsk.jd_kajyu(0) = Val(Txt_0403.Text)   '背面土の地表面に上載する荷重（kN/㎡）
            cjsk.jd_kajyu(1) = Val(Txt_0404.Text)   '背面土の地表面に上載する荷重（kN/㎡）
            cthk.k_keisya = Val(Txt_0406.Text)      '盛土内の崩壊面の傾斜（度）
        Else
            cthk.tk = 1
            cjsk.jd_kajyu(0) = Val(Txt_0408.Text)   '背面土の地表面に上載する荷重（kN/㎡）
            cjsk.jd_kajyu(1) = Val(Txt_0409.Text)   '背面土の地表面に上載する荷重（kN/㎡）
            cthk.k_keisya = Val(Txt_0407.Text)      '盛土内の崩壊面の傾斜（度）
        End If

        ' hk_sw is 0 when Opt_0403 is chosen and 1 otherwise, the same mapping Load uses to set
        ' the buttons.
        If Opt_0403.Checked = True Then
            cthk.hk_sw = 0
        Else
            cthk.hk_sw = 1
        End If

        ' Val returns 0 for text that does not start with a number, so a blank or garbled box
        ' saves as 0 rather than raising an error.
        cthk.t_keisya = Val(Txt_0405.Text)          '盛土背面土の地表面の傾斜
        cjsk.kajyuu(0) = Val(Txt_0401.Text)         '海底面に上載する荷重（kN/㎡）
        cjsk.kajyuu(1) = Val(Txt_0402.Text)         '海底面に上載する荷重（kN/㎡）

        ' The surface points are saved in either mode, and ccnt.tk becomes the point count that
        ' Load and Cancel later use to rebuild Tkj.
        For i = 0 To Tkjs - 1
            cthk.xx(i) = Tkj(i).tihyo_x
            cthk.yy(i) = Tkj(i).tihyo_y
        Next
        ccnt.tk = Tkjs
        For i = 0 To Tnjs - 1
            cthk.jyougen(i) = Tnj(i).jyougen
            cthk.kuutyuu(i) = Tnj(i).kuutyuu
            cthk.suityuu(i) = Tnj(i).suityuu
        Next
        ' Zeroes the unused layer slots up to index 2; with Tnjs = 1, slots 1 and 2 become 0, so
        ' Load skips them because neither weight is above 0.
        For i = Tnjs To 2
            cthk.jyougen(i) = 0
            cthk.kuutyuu(i) = 0
            cthk.suityuu(i) = 0
        Next
        ' Load rows are saved the same way, with slots from Jkjs up to index 4 zeroed so that Load
        ' treats them as empty.
        For i = 0 To Jkjs - 1
            cjsk.xmin(i) = Jkj(i).xmin
            cjsk.xmax(i) = Jkj(i).xmax
            cjsk.jyouji(i) = Jkj(i).jyouji
            cjsk.jisinji(i) = Jkj(i).jisinji
        Next
        For i = Jkjs To 4
            cjsk.xmin(i) = 0
            cjsk.xmax(i) = 0
            cjsk.jyouji(i) = 0
            cjsk.jisinji(i) = 0
        Next

        ' Closing with OK tells the caller the shared stores now hold the edited values.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Discards edits: GRID2 and GRID3 changes never left the working arrays, but Tkj and cthk.tk
    ''' were changed live, so both are rebuilt from the saved state.
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        cthk.tk = Org_tsw
        ' Clears all 80 point entries, the same count as GRID1's rows, so no edited point past
        ' ccnt.tk survives.
        For i = 0 To 79
            Tkj(i).No = 0
            Tkj(i).tihyo_x = 0
            Tkj(i).tihyo_y = 0
        Next

        ' Rebuilds Tkj from the saved points with 1-based numbers, the same way Load does.
        For i = 0 To ccnt.tk - 1
            Tkj(i).No = i + 1
            Tkj(i).tihyo_x = cthk.xx(i)
            Tkj(i).tihyo_y = cthk.yy(i)
        Next
        Tkjs = ccnt.tk
        ' Runs the same check and redraw as the live edits, so the main form shows the saved
        ' geometry again rather than the abandoned edits.
        Call blk_check()
        Form1.pic_gm_Paint()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fills the text boxes and the three grids from the shared stores and sets up each grid's
    ''' layout; the working arrays and counts are rebuilt here every time the dialog opens.
    ''' </summary>
    Private Sub Dialog2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '表示
        If cthk.tk = 0 Then
            Opt_0401.Checked = True
        Else
            Opt_0402.Checked = True
        End If

        ' Read after the radio buttons are set; their CheckedChanged handler writes cthk.tk to
        ' match the chosen button, so this still equals the stored value.
        Org_tsw = cthk.tk

        If cthk.hk_sw = 0 Then
            Opt_0403.Checked = True
        Else
            Opt_0404.Checked = True
        End If
        ' Both modes' load boxes and both slope boxes start from the same stored values, so
        ' switching mode before OK keeps them.
        Txt_0403.Text = Format(cjsk.jd_kajyu(0), "0.000")
        Txt_0404.Text = Format(cjsk.jd_kajyu(1), "0.000")
        Txt_0408.Text = Format(cjsk.jd_kajyu(0), "0.000")
        Txt_0409.Text = Format(cjsk.jd_kajyu(1), "0.000")
        Txt_0405.Text = Format(cthk.t_keisya, "###0.000")
        Txt_0406.Text = Format(cthk.k_keisya, "###0.000")
        Txt_0407.Text = Format(cthk.k_keisya, "###0.000")
        Txt_0401.Text = Format(cjsk.kajyuu(0), "###0.000")
        Txt_0402.Text = Format(cjsk.kajyuu(1), "###0.000")

        '-------------------------------------------------------------------------------

        '任意の地表面形状
        'グリッドの形状・位置を決定
        GardeNia_GRID1.BorderStyle = BorderStyle.None
        GardeNia_GRID1.GARDENIA_LineMenuFlag = True
        ' GRID1 holds the surface points: two columns and 80 rows, of which only the first Tkjs
        ' are filled.
        GardeNia_GRID1.Set_GridofRowCount_TxtAll(2)
        '見出しを設定
        GardeNia_GRID1.Columns(0).HeaderText = "X座標(m)"
        GardeNia_GRID1.Columns(1).HeaderText = "Y座標(m)"

        GardeNia_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GardeNia_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        Dim i, j As Integer

        'ヘッダー幅
        GardeNia_GRID1.ColumnHeadersHeight = 30

        '列幅
        For j = 0 To GardeNia_GRID1.ColumnCount - 1
            GardeNia_GRID1.Columns(j).Width = 80
        Next

        '行数
        GardeNia_GRID1.RowCount = 80

        '行高
        For i = 0 To GardeNia_GRID1.RowCount - 1
            GardeNia_GRID1.Rows(i).Height = 20
        Next

        '行ヘッダー幅
        GardeNia_GRID1.RowHeadersWidth = 60

        '表の枠消し
        GardeNia_GRID1.BorderStyle = BorderStyle.None

        '表の全体の幅、位置を決定（行列数、幅、高さの指定後に）
        GardeNia_GRID1.Width = GardeNia_GRID1.RowHeadersWidth + GardeNia_GRID1.ColumnCount * 80 + 18

        ''二次元配列 k:列索引 ,fg:符号反転フラグ
        GardeNia_GRID1.Set_KetaMoji(0, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(1, "#0.000", True)


        '行番号ON
        GardeNia_GRID1.GARDENIA_LineNoFlag = True

        GardeNia_GRID1.GARDENIA_EnterFlg = True
        ' Selecting cell (0,0) and then clearing the selection leaves no row highlighted; any
        ' exception from this is swallowed, so the dialog still opens.
        Try
            GardeNia_GRID1.CurrentCell = GardeNia_GRID1(0, 0)
            GardeNia_GRID1.CurrentCell.Selected = False
            GardeNia_GRID1.CurrentRow.Selected = False
        Catch ex As Exception
        End Try

        i = 0
        ' Clears every point slot first so entries left from an earlier opening past ccnt.tk
        ' cannot reappear.
        For j = 0 To 79
            Tkj(j).No = 0
            Tkj(j).tihyo_x = 0
            Tkj(j).tihyo_y = 0
        Next

        ' Copies the ccnt.tk saved points in order; i and j move together here, so Tkjs ends equal
        ' to ccnt.tk.
        For j = 0 To ccnt.tk - 1
            Tkj(i).No = i + 1
            Tkj(i).tihyo_x = cthk.xx(j)
            Tkj(i).tihyo_y = cthk.yy(j)
            i = i + 1
        Next
        Tkjs = i

        For j = 0 To Tkjs - 1
            GardeNia_GRID1.Rows(j).HeaderCell.Value = CStr(j + 1)
            GardeNia_GRID1.Rows(j).Cells(0).Value = Format(Tkj(j).tihyo_x, "###0.000")
            GardeNia_GRID1.Rows(j).Cells(1).Value = Format(Tkj(j).tihyo_y, "###0.000")
        Next

        ' GARDENIA_RowCount is set to the number of loaded rows; the CellValueChanged handlers
        ' test it above 0 before reading cells, and CellEndEdit reads that many rows.
        GardeNia_GRID1.GARDENIA_RowCount = Tkjs

        '盛土層の単位体積重量
        'グリッドの形状・位置を決定
        GardeNia_GRID2.BorderStyle = BorderStyle.None
        GardeNia_GRID2.GARDENIA_LineMenuFlag = True
        GardeNia_GRID2.Set_GridofRowCount_TxtAll(3)
        '見出しを設定
        GardeNia_GRID2.Columns(0).HeaderText = "層上限(m)"
        GardeNia_GRID2.Columns(1).HeaderText = "空中重量"
        GardeNia_GRID2.Columns(2).HeaderText = "水中重量"

        GardeNia_GRID2.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID2.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GardeNia_GRID2.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID2.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        'ヘッダー幅
        GardeNia_GRID2.ColumnHeadersHeight = 30

        '列幅
        For j = 0 To GardeNia_GRID2.ColumnCount - 1
            GardeNia_GRID2.Columns(j).Width = 80
        Next

        '行数
        GardeNia_GRID2.RowCount = 3

        '行高
        For i = 0 To GardeNia_GRID2.RowCount - 1
            GardeNia_GRID2.Rows(i).Height = 20
        Next

        '行ヘッダー幅
        GardeNia_GRID2.RowHeadersWidth = 60

        '表の枠消し
        GardeNia_GRID2.BorderStyle = BorderStyle.None

        '表の全体の幅、位置を決定（行列数、幅、高さの指定後に）
        GardeNia_GRID2.Width = GardeNia_GRID2.RowHeadersWidth + GardeNia_GRID2.ColumnCount * 80 + 1
        ' Sized to show every row: width 60 + 3 × 80 + 1 = 301 and height 30 + 3 × 20 + 1 = 91.
        GardeNia_GRID2.Height = GardeNia_GRID2.ColumnHeadersHeight + GardeNia_GRID2.RowCount * 20 + 1

        ''二次元配列 k:列索引 ,fg:符号反転フラグ
        GardeNia_GRID2.Set_KetaMoji(0, "#0.000", True)
        GardeNia_GRID2.Set_KetaMoji(1, "#0.000", True)
        GardeNia_GRID2.Set_KetaMoji(2, "#0.000", True)

        '行番号ON
        GardeNia_GRID2.GARDENIA_LineNoFlag = True

        GardeNia_GRID2.GARDENIA_EnterFlg = True
        Try
            GardeNia_GRID2.CurrentCell = GardeNia_GRID2(0, 0)
            GardeNia_GRID2.CurrentCell.Selected = False
            GardeNia_GRID2.CurrentRow.Selected = False
        Catch ex As Exception
        End Try

        i = 0
        ' Clears the three layer slots before compacting into them.
        For j = 0 To 2
            Tnj(j).No = 0
            Tnj(j).jyougen = 0
            Tnj(j).kuutyuu = 0
            Tnj(j).suityuu = 0
        Next

        ' Keeps only slots with a weight above 0 and packs them to the front; with weights in
        ' slots 0 and 2 and none in slot 1, Tnj(0) and Tnj(1) are filled and Tnjs becomes 2.
        For j = 0 To 2
            If cthk.kuutyuu(j) > 0 Or cthk.suityuu(j) > 0 Then
                Tnj(i).No = i + 1
                Tnj(i).jyougen = cthk.jyougen(j)
                Tnj(i).kuutyuu = cthk.kuutyuu(j)
                Tnj(i).suityuu = cthk.suityuu(j)
                i = i + 1
            End If
        Next

        Tnjs = i

        For j = 0 To Tnjs - 1
            GardeNia_GRID2.Rows(j).HeaderCell.Value = CStr(j + 1)
            GardeNia_GRID2.Rows(j).Cells(0).Value = Format(Tnj(j).jyougen, "###0.000")
            GardeNia_GRID2.Rows(j).Cells(1).Value = Format(Tnj(j).kuutyuu, "###0.000")
            GardeNia_GRID2.Rows(j).Cells(2).Value = Format(Tnj(j).suityuu, "###0.000")
        Next

        GardeNia_GRID2.GARDENIA_RowCount = Tnjs

        '地表面の上載荷重（kN/m2）

        '任意の地表面形状
        'グリッドの形状・位置を決定
        GardeNia_GRID3.BorderStyle = BorderStyle.None
        GardeNia_GRID3.GARDENIA_LineMenuFlag = True
        GardeNia_GRID3.Set_GridofRowCount_TxtAll(4)
        '見出しを設定
        GardeNia_GRID3.Columns(0).HeaderText = "Xmin(m)"
        GardeNia_GRID3.Columns(1).HeaderText = "Xmax(m)"
        ' The last two column headers, and the six labels set at the end, use one of two name
        ' pairs depending on whether cinf.kijyun is 0.
        If cinf.kijyun = 0 Then
            GardeNia_GRID3.Columns(2).HeaderText = "永続状態"
            GardeNia_GRID3.Columns(3).HeaderText = "変動状態"
        Else
            GardeNia_GRID3.Columns(2).HeaderText = "常時"
            GardeNia_GRID3.Columns(3).HeaderText = "地震時"
        End If

        GardeNia_GRID3.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID3.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GardeNia_GRID3.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID3.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


        'ヘッダー幅
        GardeNia_GRID3.ColumnHeadersHeight = 30

        '列幅
        For j = 0 To GardeNia_GRID3.ColumnCount - 1
            GardeNia_GRID3.Columns(j).Width = 80
        Next

        '行数
        GardeNia_GRID3.RowCount = 5

        '行高
        For i = 0 To GardeNia_GRID3.RowCount - 1
            GardeNia_GRID3.Rows(i).Height = 20
        Next

        '行ヘッダー幅
        GardeNia_GRID3.RowHeadersWidth = 60

        '表の枠消し
        GardeNia_GRID3.BorderStyle = BorderStyle.None

        '表の全体の幅、位置を決定（行列数、幅、高さの指定後に）
        GardeNia_GRID3.Width = GardeNia_GRID3.RowHeadersWidth + GardeNia_GRID3.ColumnCount * 80 + 1
        ' Sized to show every row: width 60 + 4 × 80 + 1 = 381 and height 30 + 5 × 20 + 1 = 131.
        GardeNia_GRID3.Height = GardeNia_GRID3.ColumnHeadersHeight + GardeNia_GRID3.RowCount * 20 + 1

        ''二次元配列 k:列索引 ,fg:符号反転フラグ
        GardeNia_GRID3.Set_KetaMoji(0, "#0.000", True)
        GardeNia_GRID3.Set_KetaMoji(1, "#0.000", True)
        GardeNia_GRID3.Set_KetaMoji(2, "#0.000", True)
        GardeNia_GRID3.Set_KetaMoji(3, "#0.000", True)

        '行番号ON
        GardeNia_GRID3.GARDENIA_LineNoFlag = True

        GardeNia_GRID3.GARDENIA_EnterFlg = True
        Try
            GardeNia_GRID3.CurrentCell = GardeNia_GRID3(0, 0)
            GardeNia_GRID3.CurrentCell.Selected = False
            GardeNia_GRID3.CurrentRow.Selected = False
        Catch ex As Exception
        End Try

        i = 0
        For j = 0 To 4
            Jkj(j).No = 0
            Jkj(j).xmin = 0
            Jkj(j).xmax = 0
            Jkj(j).jyouji = 0
            Jkj(j).jisinji = 0
        Next


        ' A load row is kept if either of its last two values is above 0; its X range alone does
        ' not keep it, so a row with both values 0 is dropped on the next load.
        For j = 0 To 4
            If cjsk.jyouji(j) > 0 Or cjsk.jisinji(j) > 0 Then
                Jkj(i).No = i + 1
                Jkj(i).xmin = cjsk.xmin(j)
                Jkj(i).xmax = cjsk.xmax(j)
                Jkj(i).jyouji = cjsk.jyouji(j)
                Jkj(i).jisinji = cjsk.jisinji(j)
                i += 1
            End If
        Next
        ' Jkjs counts the kept rows, which are then written to the first Jkjs grid rows.
        Jkjs = i
        For i = 0 To Jkjs - 1
            GardeNia_GRID3.Rows(i).HeaderCell.Value = CStr(i + 1)
            GardeNia_GRID3.Rows(i).Cells(0).Value = Format(Jkj(i).xmin, "###0.000")
            GardeNia_GRID3.Rows(i).Cells(1).Value = Format(Jkj(i).xmax, "###0.000")
            GardeNia_GRID3.Rows(i).Cells(2).Value = Format(Jkj(i).jyouji, "###0.000")
            GardeNia_GRID3.Rows(i).Cells(3).Value = Format(Jkj(i).jisinji, "###0.000")
        Next

        GardeNia_GRID3.GARDENIA_RowCount = Jkjs

        If cinf.kijyun = 0 Then
            Lbl_0401.Text = "永続状態"
            Lbl_0402.Text = "変動状態"
            Lbl_0403.Text = "永続状態"
            Lbl_0404.Text = "変動状態"
            Lbl_0405.Text = "永続状態"
            Lbl_0406.Text = "変動状態"
        Else
            Lbl_0401.Text = "常時"
            Lbl_0402.Text = "地震時"
            Lbl_0403.Text = "常時"
            Lbl_0404.Text = "地震時"
            Lbl_0405.Text = "常時"
            Lbl_0406.Text = "地震時"
        End If

    End Sub

    ''' <summary>
    ''' One GRID3 row: an X range in columns Xmin and Xmax and the two load values in the last two
    ''' columns; No is the 1-based row number set on load.
    ''' </summary>
    Public Structure jyousai
        Dim No As Integer
        Dim xmin As Double
        Dim xmax As Double
        Dim jyouji As Double
        Dim jisinji As Double
    End Structure

    ''' <summary>
    ''' One GRID2 row: the three values under the layer-limit, in-air and in-water weight headers;
    ''' No is the 1-based row number set on load.
    ''' </summary>
    Public Structure tanjyu
        Dim No As Integer
        Dim jyougen As Double
        Dim kuutyuu As Double
        Dim suityuu As Double
    End Structure

    '-------------------------------------------------
    ' パラメータ：DialogBox
    '-------------------------------------------------
    Public Sub New()
        InitializeComponent()
        ' Moves the six group boxes that the Opt_0402 branch shows, and only those, into place at
        ' run time; the Opt_0401 boxes keep their designer positions.
        Gpb_0406.Location = New System.Drawing.Point(12, 90)
        Gpb_0407.Location = New System.Drawing.Point(12, 288)
        Gpb_0402.Location = New System.Drawing.Point(12, 426)

        Gpb_0408.Location = New System.Drawing.Point(384, 240)
        Gpb_0409.Location = New System.Drawing.Point(384, 426)
        Gpb_0410.Location = New System.Drawing.Point(12, 504)

    End Sub

    ''' <summary>
    ''' Handles both radio buttons, so it runs twice per switch; each run reads Opt_0401, so the
    ''' last run leaves the state matching the checked button.
    ''' </summary>
    Private Sub Opt_0401_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Opt_0402.CheckedChanged, Opt_0401.CheckedChanged
        If Opt_0401.Checked = True Then
            Gpb_0403.Visible = True
            Gpb_0404.Visible = True
            Gpb_0405.Visible = True
            Gpb_0406.Visible = False
            Gpb_0407.Visible = False
            Gpb_0407.Visible = False
            Gpb_0408.Visible = False
            Gpb_0409.Visible = False
            Gpb_0410.Visible = False
            Gpb_0402.Visible = False
            Pct_0401.Visible = True
            ' cthk.tk is written here, before OK, so the redraw below reflects the new mode at
            ' once; Cancel restores it from Org_tsw.
            cthk.tk = 0
        Else
            Gpb_0403.Visible = False
            Gpb_0404.Visible = False
            Gpb_0405.Visible = False
            Gpb_0406.Visible = True
            Gpb_0407.Visible = True
            Gpb_0407.Visible = True
            Gpb_0408.Visible = True
            Gpb_0409.Visible = True
            Gpb_0410.Visible = True
            Gpb_0402.Visible = True
            Pct_0401.Visible = False
            cthk.tk = 1
        End If
        Call blk_check()
        Form1.pic_gm_Paint()

    End Sub
  
    ''' <summary>
    ''' Takes GARDENIA_RowCount rows as they stand and always redraws, unlike CellValueChanged, which
    ''' stops at the first blank row.
    ''' </summary>
    Private Sub GardeNia_GRID1_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellEndEdit
        ' Each CellEndEdit copies the first GARDENIA_RowCount rows into Tkj, even rows with empty
        ' cells, which Val turns into 0.
        Dim i As Integer
        For i = 0 To GardeNia_GRID1.GARDENIA_RowCount - 1
            Tkj(i).tihyo_x = Val(GardeNia_GRID1.Rows(i).Cells(0).Value)
            Tkj(i).tihyo_y = Val(GardeNia_GRID1.Rows(i).Cells(1).Value)
        Next
        Tkjs = GardeNia_GRID1.GARDENIA_RowCount
        Call blk_check()
        Form1.pic_gm_Paint()
    End Sub

    ''' <summary>
    ''' Reacts only when the number of complete leading rows changes; edits to values inside
    ''' existing rows are picked up by CellEndEdit instead.
    ''' </summary>
    Private Sub GardeNia_GRID1_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellValueChanged
        Dim i, rowcount_z As Integer
        If GardeNia_GRID1.GARDENIA_RowCount > 0 Then
            rowcount_z = 0
            For i = 0 To GardeNia_GRID1.RowCount - 1
                ' A row with either cell empty ends the count, so points after a gap are not
                ' counted; filled rows 0 to 3 with row 4 empty give rowcount_z = 4.
                If GardeNia_GRID1.Rows(i).Cells(0).Value = "" Or GardeNia_GRID1.Rows(i).Cells(1).Value = "" Then
                    Exit For
                End If
                rowcount_z += 1
            Next

            ' An unchanged count returns without copying or redrawing, which avoids a repaint for
            ' every ordinary cell change.
            If Tkjs = rowcount_z Then
                Exit Sub
            End If

            For i = 0 To rowcount_z - 1
                Tkj(i).tihyo_x = Val(GardeNia_GRID1.Rows(i).Cells(0).Value)
                Tkj(i).tihyo_y = Val(GardeNia_GRID1.Rows(i).Cells(1).Value)
            Next

            Tkjs = rowcount_z
            Call blk_check()
            Form1.pic_gm_Paint()
        End If
    End Sub

    ''' <summary>
    ''' One handler for all nine text boxes: the first click selects the whole text so typing
    ''' replaces it, and later clicks place the caret normally.
    ''' </summary>
    Private Sub Txt_0401_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Txt_0402.MouseDown, Txt_0401.MouseDown, Txt_0403.MouseDown, Txt_0405.MouseDown, Txt_0404.MouseDown, Txt_0407.MouseDown, Txt_0406.MouseDown, Txt_0408.MouseDown, Txt_0409.MouseDown
        Dim TB1 As System.Windows.Forms.TextBox
        TB1 = CType(sender, System.Windows.Forms.TextBox)
        ' Select_Mode blocks a second select-all until LostFocus clears it.
        If Select_Mode = False Then
            TB1.SelectionStart = 0
            TB1.SelectionLength = TB1.Text.Length
            Select_Mode = True
        End If
    End Sub

    Private Sub Txt_0401_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0407.LostFocus, Txt_0406.LostFocus, Txt_0405.LostFocus, Txt_0404.LostFocus, Txt_0403.LostFocus, Txt_0402.LostFocus, Txt_0401.LostFocus, Txt_0409.LostFocus, Txt_0408.LostFocus
        Dim TB1 As System.Windows.Forms.TextBox
        TB1 = CType(sender, System.Windows.Forms.TextBox)
        ' Normalizes the text to three decimals on leaving the box, so non-numeric text shows as
        ' 0.000, the same value OK would read with Val.
        TB1.Text = Format(Val(TB1.Text), "0.000")
        Select_Mode = False
    End Sub

    ''' <summary>
    ''' Recounts the complete leading rows and copies them into Tnj on every change, with no early
    ''' exit and no redraw, since layer weights are not drawn.
    ''' </summary>
    Private Sub GardeNia_GRID2_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GardeNia_GRID2.CellValueChanged
        Dim i, rowcount_z As Integer
        If GardeNia_GRID2.GARDENIA_RowCount > 0 Then
            rowcount_z = 0
            For i = 0 To GardeNia_GRID2.RowCount - 1
                ' All three cells must be non-empty for a row to count; the first incomplete row
                ' ends the count.
                If GardeNia_GRID2.Rows(i).Cells(0).Value = "" Or GardeNia_GRID2.Rows(i).Cells(1).Value = "" Or GardeNia_GRID2.Rows(i).Cells(2).Value = "" Then
                    Exit For
                End If
                rowcount_z += 1
            Next

            Tnjs = rowcount_z
            For i = 0 To Tnjs - 1
                Tnj(i).jyougen = Val(GardeNia_GRID2.Rows(i).Cells(0).Value)
                Tnj(i).kuutyuu = Val(GardeNia_GRID2.Rows(i).Cells(1).Value)
                Tnj(i).suityuu = Val(GardeNia_GRID2.Rows(i).Cells(2).Value)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Keeps Jkj in step with GRID3 the same way: all four cells must be non-empty, and only the
    ''' leading complete rows are counted and copied.
    ''' </summary>
    Private Sub GardeNia_GRID3_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GardeNia_GRID3.CellValueChanged
        Dim i, rowcount_z As Integer
        If GardeNia_GRID3.GARDENIA_RowCount > 0 Then
            rowcount_z = 0
            For i = 0 To GardeNia_GRID3.RowCount - 1
                If GardeNia_GRID3.Rows(i).Cells(0).Value = "" Or GardeNia_GRID3.Rows(i).Cells(1).Value = "" Or GardeNia_GRID3.Rows(i).Cells(2).Value = "" Or GardeNia_GRID3.Rows(i).Cells(3).Value = "" Then
                    Exit For
                End If
                rowcount_z += 1
            Next
            Jkjs = rowcount_z
            For i = 0 To Jkjs - 1
                Jkj(i).xmin = Val(GardeNia_GRID3.Rows(i).Cells(0).Value)
                Jkj(i).xmax = Val(GardeNia_GRID3.Rows(i).Cells(1).Value)
                Jkj(i).jyouji = Val(GardeNia_GRID3.Rows(i).Cells(2).Value)
                Jkj(i).jisinji = Val(GardeNia_GRID3.Rows(i).Cells(3).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does nothing; Txt_0401's value is read only in OK_Button_Click and reformatted by the shared
    ''' LostFocus handler.
    ''' </summary>
    Private Sub Txt_0401_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txt_0401.TextChanged

    End Sub

    ''' <summary>
    ''' Does nothing; GRID1 edits are handled by CellEndEdit and CellValueChanged.
    ''' </summary>
    Private Sub GardeNia_GRID1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellContentClick

    End Sub
End Class
