''' <summary>
''' Edits the soil layer table for the shared layer set cdjk(1) and keeps the profile points in
''' d_pnt(1) in step, so Form1 can redraw the profile while the user types. On load the grid is
''' built and filled from cdjk(1), d_pnt(1) and csnd, and the current point elevations and count are
''' saved in yy and nd. Grid edits rewrite d_pnt(1).yd and Nd and call Form1.pic_gm_Paint for a live
''' preview, but the layer records are written only when OK passes validation. Cancel puts the saved
''' points back and redraws, so the preview edits leave no trace.
''' </summary>
Public Class Dialog7
    ''' <summary>
    ''' Point count of d_pnt(1) at load, restored by Cancel.
    ''' </summary>
    Dim nd As Integer
    ''' <summary>
    ''' Copy of d_pnt(1).yd taken at load; its 16 slots cover the 15 grid rows plus the closing
    ''' bottom point.
    ''' </summary>
    Dim yy(15) As Double

    '閉じるボタン
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' Validates every layer row before anything is written, so a row that fails leaves cdjk(1)
        ' unchanged.
        Dim i As Integer
        Dim yw As Double
        ' yw holds the previous row's top, and starting high lets the first row pass. Tops must
        ' not rise going down: with tops 10.0, 5.0 and 7.0, the third row fails because 5.0 - 7.0
        ' = -2.0 < -0.0001.
        yw = 99999.9#
        For i = 0 To GardeNia_GRID1.GARDENIA_RowCount - 1
            If GardeNia_GRID1.Rows(i).Cells(1).Value = Nothing Then
                MessageBox.Show("土質が選択されていない層があります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Val of a blank or non-numeric cell is 0, so an empty air weight is rejected here and
            ' an empty submerged weight by the next check.
            If Val(GardeNia_GRID1.Rows(i).Cells(2).Value) < 0.0001 Then
                MessageBox.Show("単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If Val(GardeNia_GRID1.Rows(i).Cells(3).Value) < 0.0001 Then
                MessageBox.Show("単位体積重量の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            If yw - Val(GardeNia_GRID1.Rows(i).Cells(0).Value) < -0.0001 Then
                MessageBox.Show("土層上限標高の入力値に誤りがあります。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            yw = Val(GardeNia_GRID1.Rows(i).Cells(0).Value)
        Next

        Dim ir, ic As Integer
        For ir = 0 To GardeNia_GRID1.GARDENIA_RowCount - 1
            ' Copy pass: the rows have passed validation, so column 1 is never empty here. A soil
            ' name matching none of the three choices leaves dsw at its earlier value.
            cdjk(1).No(ir).jyougen = Val(GardeNia_GRID1.Rows(ir).Cells(0).Value)
            '砂質土か・粘性土かの判断
            If GardeNia_GRID1.Rows(ir).Cells(1).Value.Equals("砂質土") Then
                cdjk(1).No(ir).dsw = 0
            End If
            If GardeNia_GRID1.Rows(ir).Cells(1).Value.Equals("粘性土") Then
                cdjk(1).No(ir).dsw = 1
            End If
            If GardeNia_GRID1.Rows(ir).Cells(1).Value.Equals("改良土") Then
                cdjk(1).No(ir).dsw = 2
            End If

            cdjk(1).No(ir).kuutyuu = Val(GardeNia_GRID1.Rows(ir).Cells(2).Value)
            cdjk(1).No(ir).suityuu = Val(GardeNia_GRID1.Rows(ir).Cells(3).Value)
            cdjk(1).No(ir).n_masatu = Val(GardeNia_GRID1.Rows(ir).Cells(4).Value)
            cdjk(1).No(ir).nentyaku = Val(GardeNia_GRID1.Rows(ir).Cells(5).Value)
            cdjk(1).No(ir).n_koubai = Val(GardeNia_GRID1.Rows(ir).Cells(6).Value)

            ' A blank liquefaction cell is written back as "--" so the Equals calls below have a
            ' value to compare and the layer gets esw 0.
            If GardeNia_GRID1.Rows(ir).Cells(7).Value = Nothing Then
                GardeNia_GRID1.Rows(ir).Cells(7).Value = "--"
            End If

            If GardeNia_GRID1.Rows(ir).Cells(7).Value.Equals("--") Then
                cdjk(1).No(ir).esw = 0
            End If
            If GardeNia_GRID1.Rows(ir).Cells(7).Value.Equals("液状化層") Then
                cdjk(1).No(ir).esw = 1
            End If

            cdjk(1).No(ir).hijyuu = Val(GardeNia_GRID1.Rows(ir).Cells(8).Value)
            ' The two check boxes become one code: 1 for the first only, 2 for the second only, 3
            ' for both and 0 for neither. The same code is stored on every layer, and Load reads
            ' it back the same way.
            If Chk_0601.Checked And Not Chk_0602.Checked Then
                cdjk(1).No(ir).c_fi = 1
            ElseIf Not Chk_0601.Checked And Chk_0602.Checked Then
                cdjk(1).No(ir).c_fi = 2
            ElseIf Chk_0601.Checked And Chk_0602.Checked Then
                cdjk(1).No(ir).c_fi = 3
            Else
                cdjk(1).No(ir).c_fi = 0
            End If
            ' Every point takes the x of point 0, so the profile is a vertical line of layer tops.
            d_pnt(1).xd(ir) = d_pnt(1).xd(0)
            d_pnt(1).yd(ir) = cdjk(1).No(ir).jyougen

        Next ir
        If Opt_0601.Checked = True Then
            csnd.kl_sw = 0
        End If
        If Opt_0602.Checked = True Then
            csnd.kl_sw = 1
        End If
        csnd.syu_kl = Val(Txt_0601.Text)

        ' There is one more point than there are layers; the extra point at index RowCount is the
        ' bottom ckjb.d2. Each layer's bottom kagen is the next point's y, so tops 10, 5, 2 with
        ' d2 = -8 give yd 10, 5, 2, -8 and kagen 5, 2, -8.
        d_pnt(1).Nd = GardeNia_GRID1.GARDENIA_RowCount + 1
        If GardeNia_GRID1.GARDENIA_RowCount > 0 Then
            d_pnt(1).xd(d_pnt(1).Nd - 1) = d_pnt(1).xd(0)
            d_pnt(1).yd(d_pnt(1).Nd - 1) = ckjb.d2
            For ic = 0 To GardeNia_GRID1.GARDENIA_RowCount - 1
                cdjk(1).No(ic).kagen = d_pnt(1).yd(ic + 1)
            Next
        End If

        ' Redraws with the committed points before the dialog closes.
        Form1.pic_gm_Paint()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Restores the elevations and count saved in Load, undoing the preview writes of the cell edit
    ''' handlers. cdjk(1) and csnd are written only by OK, so they need no restore.
    ''' </summary>
    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        Dim i As Integer
        For i = 0 To nd - 1
            d_pnt(1).yd(i) = yy(i)
        Next
        d_pnt(1).Nd = nd
        Form1.pic_gm_Paint()
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    'フォームロード時
    Private Sub Dialog7_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Builds a 9-column, 15-row grid, fills it from cdjk(1) and csnd, then saves the starting
        ' points for Cancel.
        Dim ir, ic As Integer

        GardeNia_GRID1.BorderStyle = BorderStyle.None             '枠なし
        GardeNia_GRID1.GARDENIA_LineMenuFlag = True
        'グリッドの行数と列数の設定
        GardeNia_GRID1.Set_GridofRowCount_TxtAll(9)

        '土質の選択
        GardeNia_GRID1.Set_GridofCol_ComboBox(1, "砂質土" & "|" & "粘性土" & "|" & "改良土")
        GardeNia_GRID1.Set_GridofCol_ComboBox(7, "--" & "|" & "液状化層")

        GardeNia_GRID1.Columns(0).HeaderText = "土層" & vbCrLf & "上限標高" & vbCrLf & "(m)"
        GardeNia_GRID1.Columns(1).HeaderText = "土質"
        GardeNia_GRID1.Columns(2).HeaderText = "空中重量" & vbCrLf & "(kN/m3)"
        GardeNia_GRID1.Columns(3).HeaderText = "水中重量" & vbCrLf & "(kN/m3)"
        GardeNia_GRID1.Columns(4).HeaderText = "内部" & vbCrLf & "摩擦角" & vbCrLf & "(度)"
        GardeNia_GRID1.Columns(5).HeaderText = "粘着力" & vbCrLf & "Co" & vbCrLf & "(kN/m2)"
        GardeNia_GRID1.Columns(6).HeaderText = "粘着勾配" & vbCrLf & "K"
        GardeNia_GRID1.Columns(7).HeaderText = "液状化" & vbCrLf & "の" & vbCrLf & "有無"
        GardeNia_GRID1.Columns(8).HeaderText = "泥水比重" & vbCrLf & "γs" & vbCrLf & "（kN/m3）"

        'グリッド上の項目をすべてセンタリング
        GardeNia_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        'ヘッダーの高さを固定
        GardeNia_GRID1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        GardeNia_GRID1.RowHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID1.ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        GardeNia_GRID1.ColumnHeadersHeight = 60
        For ic = 0 To GardeNia_GRID1.ColumnCount - 1
            GardeNia_GRID1.Columns(ic).Width = 80
        Next
        ' Fifteen rows plus the closing point fit the 16 slots of yy.
        GardeNia_GRID1.RowCount = 15
        For ir = 0 To GardeNia_GRID1.RowCount - 1
            GardeNia_GRID1.Rows(ir).Height = 20
        Next
        GardeNia_GRID1.RowHeadersWidth = 60
        GardeNia_GRID1.BorderStyle = BorderStyle.None             '枠なし
        ' The width is sized to the row headers and all 80-pixel columns, plus 18 pixels.
        GardeNia_GRID1.Width = GardeNia_GRID1.RowHeadersWidth + GardeNia_GRID1.ColumnCount * 80 + 18

        GardeNia_GRID1.Columns(1).HeaderText = "土質"

        GardeNia_GRID1.Set_KetaMoji(0, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(2, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(3, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(4, "#0.00", True)
        GardeNia_GRID1.Set_KetaMoji(5, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(6, "#0.000", True)
        GardeNia_GRID1.Set_KetaMoji(8, "#0.000", True)

        'グリッドの行番号表示
        GardeNia_GRID1.GARDENIA_LineNoFlag = True
        '若い行列番号へ進むようにする
        GardeNia_GRID1.GARDENIA_EnterFlg = 1
        '初期値
        GardeNia_GRID1.Set_CellTVal(4, 1, "粘性土")
        GardeNia_GRID1.Set_CellTVal(5, 1, "砂質土")
        GardeNia_GRID1.Set_CellTVal(6, 1, "砂質土")
        GardeNia_GRID1.Set_CellTVal(8, 7, "--")

        ' Any exception from moving or deselecting the current cell is ignored so loading
        ' continues.
        Try
            'カレントセルの移動
            GardeNia_GRID1.CurrentCell = GardeNia_GRID1.Item(0, 0)           'カレントセルの移動
            GardeNia_GRID1.CurrentCell.Selected = False   'カレントセルの選択解除
            GardeNia_GRID1.CurrentRow.Selected = False    'カレントセルの選択解除行
        Catch ex As Exception
        End Try

        Dim i As Integer

        ' The first Nd - 1 points are layer tops, and the last point is the bottom, which gets no
        ' row. A dsw other than 0 or 1 shows as the improved soil entry.
        For i = 0 To d_pnt(1).Nd - 2
            GardeNia_GRID1.Rows(i).HeaderCell.Value = CStr(i + 1)
            GardeNia_GRID1.Rows(i).Cells(0).Value = Format(cdjk(1).No(i).jyougen, "###0.000")
            If cdjk(1).No(i).dsw = 0 Then
                GardeNia_GRID1.Rows(i).Cells(1).Value = "砂質土"
            ElseIf cdjk(1).No(i).dsw = 1 Then
                GardeNia_GRID1.Rows(i).Cells(1).Value = "粘性土"
            Else
                GardeNia_GRID1.Rows(i).Cells(1).Value = "改良土"
            End If
            GardeNia_GRID1.Rows(i).Cells(2).Value = Format(cdjk(1).No(i).kuutyuu, "###0.000")
            GardeNia_GRID1.Rows(i).Cells(3).Value = Format(cdjk(1).No(i).suityuu, "###0.000")
            GardeNia_GRID1.Rows(i).Cells(4).Value = Format(cdjk(1).No(i).n_masatu, "###0.00")
            GardeNia_GRID1.Rows(i).Cells(5).Value = Format(cdjk(1).No(i).nentyaku, "###0.000")
            GardeNia_GRID1.Rows(i).Cells(6).Value = Format(cdjk(1).No(i).n_koubai, "###0.000")
            If cdjk(1).No(i).esw = 0 Then
                GardeNia_GRID1.Rows(i).Cells(7).Value = "--"
            Else
                GardeNia_GRID1.Rows(i).Cells(7).Value = "液状化層"
            End If
            GardeNia_GRID1.Rows(i).Cells(8).Value = Format(cdjk(1).No(i).hijyuu, "###0.000")


            ''設定なしだったら
            If cdjk(1).No(i).c_fi = 0 Then
                Chk_0601.Checked = False
                Chk_0602.Checked = False
            End If
            If cdjk(1).No(i).c_fi = 1 Or cdjk(1).No(i).c_fi = 3 Then
                Chk_0601.Checked = True
            End If
            If cdjk(1).No(i).c_fi = 2 Or cdjk(1).No(i).c_fi = 3 Then
                Chk_0602.Checked = True
            End If
        Next i
        ' Only the first Nd - 1 rows count as entered layers.
        GardeNia_GRID1.GARDENIA_RowCount = CShort(d_pnt(1).Nd - 1)
        GardeNia_GRID1.Set_GridofCellEditData()
        Txt_0601.Text = Format(csnd.syu_kl, "###0.000")
        ' The fixed-value box is editable only under the second option, which OK saves as kl_sw 1.
        If csnd.kl_sw = 0 Then
            Opt_0601.Checked = True
            Txt_0601.Enabled = False
        Else
            Opt_0602.Checked = True
            Txt_0601.Enabled = True
        End If

        ' Snapshot for Cancel; pnts records the layer count that CellValueChanged compares
        ' against.
        For i = 0 To d_pnt(1).Nd - 1
            yy(i) = d_pnt(1).yd(i)
        Next i
        nd = d_pnt(1).Nd
        pnts = d_pnt(1).Nd - 1

    End Sub

    Private Sub Opt_0501_CheckedChanged(sender As Object, e As EventArgs) Handles Opt_0601.CheckedChanged, Opt_0602.CheckedChanged
        ' Keeps the text box enabled only while the second option is selected, the same rule Load
        ' applies.
        If Opt_0601.Checked = True Then
            Txt_0601.Enabled = False
        Else
            Txt_0601.Enabled = True
        End If
    End Sub

    Private Sub Txt_0601_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0601.MouseDown
        Dim myTxt As TextBox = DirectCast(sender, TextBox)

        ' Select_Mode makes the first click after focus select all the text while later clicks
        ' place the caret; LostFocus clears it so the next entry selects all again.
        If Select_Mode = False Then
            myTxt.SelectionStart = 0
            myTxt.SelectionLength = myTxt.Text.Length
            Select_Mode = True
        End If
    End Sub

    Private Sub Txt_0601_LostFocus(sender As Object, e As EventArgs) Handles Txt_0601.LostFocus
        Dim myTxt As TextBox = DirectCast(sender, TextBox)

        ' Val turns non-numeric text into 0, so the box shows a number with three decimals.
        myTxt.Text = Format(Val(myTxt.Text), "0.000")
        Select_Mode = False
    End Sub

    Private Sub Txt_0601_TextChanged(sender As Object, e As EventArgs) Handles Txt_0601.TextChanged


    End Sub

    ''' <summary>
    ''' After any cell edit, copies the grid tops into d_pnt(1).yd and resets Nd so the profile
    ''' redraws with the new values before OK.
    ''' </summary>
    Private Sub GardeNia_GRID1_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellEndEdit
        Dim i As Integer
        For i = 0 To GardeNia_GRID1.GARDENIA_RowCount - 1
            ' Refreshes the layer tops. The closing point at index GARDENIA_RowCount is not
            ' rewritten here and keeps its earlier value.
            d_pnt(1).yd(i) = Val(GardeNia_GRID1.Rows(i).Cells(0).Value)
        Next i
        d_pnt(1).Nd = GardeNia_GRID1.GARDENIA_RowCount + 1

        Form1.pic_gm_Paint()
    End Sub

    '正規化前の座標点抽出位置設定
    Private Sub GardeNia_GRID1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellValueChanged
        ' Counts the leading rows whose top cell is filled and stops at the first empty one, so a
        ' row after a gap is not counted.
        Dim i, j As Integer

        If GardeNia_GRID1.GARDENIA_RowCount > 0 Then
            j = 0
            For i = 0 To GardeNia_GRID1.RowCount - 1
                If GardeNia_GRID1.Rows(i).Cells(0).Value = "" Then Exit For
                j = j + 1
            Next
            ' Only a change in that count rewrites the points. With pnts 3, typing a top into row
            ' 4 gives j 4, so yd(4) becomes the bottom ckjb.d2 and Nd becomes 5. Value changes
            ' that keep the count are left to CellEndEdit.
            If pnts <> j Then
                For i = 0 To j - 1
                    d_pnt(1).yd(i) = Val(GardeNia_GRID1.Rows(i).Cells(0).Value)
                Next
                pnts = j
                d_pnt(1).yd(j) = ckjb.d2
                d_pnt(1).Nd = j + 1
                Form1.pic_gm_Paint()
            End If
        End If
    End Sub

    Private Sub GardeNia_GRID1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles GardeNia_GRID1.CellContentClick

    End Sub
End Class
