''' <summary>
''' The main window: the section picture pic_gm and the menus that open the dialogs, read and
''' write the data files and start the calculation.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' -1 matches none of the block indexes 0 to 19, so pic_gm_Paint draws every block
    ''' unhighlighted.
    ''' </summary>
    Private sel_no As Integer = -1          '選択中のブロック番号
    Private key_sw As Integer = 0           'キー点表示 0:なし 1:あり
    Private FileName As String = ""         '開いているﾌｧｲﾙ名（拡張子なし）
    ''' <summary>
    ''' Set only after the protect check passes in Mnu_Run_Click, so FormClosing calls funLogout
    ''' only after a successful login.
    ''' </summary>
    Private Login As Boolean = False        'ハスプにログイン済み
    Private Const RecentMax As Integer = 4  '最近使ったﾌｧｲﾙの数
    ''' <summary>
    ''' The values File1 to File4 under this key hold full paths without extension, with File1 the
    ''' newest.
    ''' </summary>
    Private Const RecentReg As String = "Software\" & ThisApp & "\" & ThisKey  '最近使ったﾌｧｲﾙのレジストリキー

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CDMM_PATH = My.Application.Info.DirectoryPath
        Path_Exe = My.Application.Info.DirectoryPath
        Call init_data()
        Expiry = New AECLicense2.FrmExpiry
        ' The picture's size is stored before blk_check and the first pic_gm_Paint run.
        zx_bas = pic_gm.Width
        zy_bas = pic_gm.Height
        Call recent_list()
        ' The freshly reset data becomes the original copy, so closing an untouched new section
        ' compares equal and asks nothing.
        Call data_org()
        Call blk_check()
        pic_gm_Paint()
    End Sub

    ''' <summary>
    ''' Rebuilds the ground surface points Tkj from cthk and ccnt.tk, as Dialog2's Cancel does, and
    ''' redraws the section.
    ''' </summary>
    Private Sub section_set()
        Dim i As Integer
        ' All 80 slots are cleared first, so points past the new count keep no old coordinates.
        ' Example: with ccnt.tk = 3, Tkj(0..2) get No 1..3 and Tkj(3..79) stay zero.
        For i = 0 To 79
            Tkj(i).No = 0
            Tkj(i).tihyo_x = 0
            Tkj(i).tihyo_y = 0
        Next
        For i = 0 To ccnt.tk - 1
            Tkj(i).No = i + 1
            Tkj(i).tihyo_x = cthk.xx(i)
            Tkj(i).tihyo_y = cthk.yy(i)
        Next
        ' pic_gm_Paint draws the surface line from Tkjs points.
        Tkjs = ccnt.tk
        ' The section has just been replaced, so the old selection and key-point mark are dropped.
        sel_no = -1
        key_sw = 0
        Call blk_check()
        pic_gm_Paint()
    End Sub

    '----- ファイル -----
    ''' <summary>Keeps the data as it stands as the copy that later changes are compared with.</summary>
    Private Sub data_org()
        Dim sw As Integer
        Call savefile("ORG", 1, sw)
    End Sub

    ''' <summary>
    ''' Where the data differs from what was last opened or saved, asks whether to save it first.
    ''' False when the user cancels, or the save fails.
    ''' </summary>
    Private Function data_chk() As Boolean
        Dim sw As Integer
        ' The current state is written as NOW and compared with ORG. When chk_data finds no
        ' difference, the caller may go on without a prompt.
        Call savefile("NOW", 1, sw)
        If chk_data("ORG", "NOW") = False Then Return True
        Select Case MessageBox.Show("データが変更されています。保存しますか？", "確認", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            Case DialogResult.Yes
                Return data_save(FileName)
            Case DialogResult.No
                Return True
        End Select
        ' Reached on Cancel, or when the box is closed without Yes or No.
        Return False
    End Function

    ''' <summary>Saves name.MSJ and name.MBJ; a blank name asks for one first.</summary>
    Private Function data_save(ByVal name As String) As Boolean
        Dim sw As Integer
        If name = "" Then
            Dim dlg As New SaveFileDialog With {.Filter = "条件ﾌｧｲﾙ (*.MSJ)|*.MSJ", .InitialDirectory = CDMM_OPEN_PATH}
            If dlg.ShowDialog(Me) <> DialogResult.OK Then Return False
            ' savefile takes the base name and adds its own extensions. For example, C:\w\a.MSJ
            ' becomes C:\w\a.
            name = System.IO.Path.ChangeExtension(dlg.FileName, Nothing)
        End If
        Call savefile(name, 0, sw)
        ' When savefile fails, FileName and the original copy stay as they were, so the data still
        ' counts as changed.
        If sw <> 0 Then Return False
        FileName = name
        Call recent_add(name)
        ' The saved state becomes the new original copy, so the next data_chk finds no change.
        Call data_org()
        Return True
    End Function

    ''' <summary>Opens name.MSJ and name.MBJ (name without extension).</summary>
    Private Sub data_open(ByVal name As String)
        Call init_data()
        Call openfile(name)
        FileName = name
        ' Later Open and Save As dialogs start in this folder.
        CDMM_OPEN_PATH = System.IO.Path.GetDirectoryName(name)
        Call recent_add(name)
        Call data_org()
        ' Rebuilds Tkj from the data just read and redraws the section.
        Call section_set()
    End Sub

    Private Sub Mnu_New_Click(sender As Object, e As EventArgs) Handles Mnu_New.Click
        ' Cancelling the save prompt keeps the current data untouched.
        If data_chk() = False Then Exit Sub
        Call init_data()
        FileName = ""
        Call data_org()
        Call section_set()
    End Sub

    Private Sub Mnu_Open_Click(sender As Object, e As EventArgs) Handles Mnu_Open.Click
        If data_chk() = False Then Exit Sub
        Dim dlg As New OpenFileDialog With {.Filter = "条件ﾌｧｲﾙ (*.MSJ)|*.MSJ", .InitialDirectory = CDMM_OPEN_PATH}
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        Call data_open(System.IO.Path.ChangeExtension(dlg.FileName, Nothing))
    End Sub

    Private Sub Mnu_Save_Click(sender As Object, e As EventArgs) Handles Mnu_Save.Click
        Call data_save(FileName)
    End Sub

    Private Sub Mnu_SaveAs_Click(sender As Object, e As EventArgs) Handles Mnu_SaveAs.Click
        Call data_save("")
    End Sub

    Private Sub Mnu_Import_Click(sender As Object, e As EventArgs) Handles Mnu_Import.Click
        If data_chk() = False Then Exit Sub
        Dim dlg As New OpenFileDialog With {.Filter = "重力式ﾃﾞｰﾀ (*.TJ3)|*.TJ3", .InitialDirectory = CDMM_DATA_PATH}
        If dlg.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        CDMM_DATA_PATH = System.IO.Path.GetDirectoryName(dlg.FileName)
        ' Import neither changes FileName nor calls data_org. The imported data is therefore
        ' compared with the copy kept before the import, and saving goes to the open .MSJ name.
        Call OpenDataFile_TJ3(System.IO.Path.ChangeExtension(dlg.FileName, Nothing))
        Call section_set()
    End Sub

    Private Sub Mnu_Exit_Click(sender As Object, e As EventArgs) Handles Mnu_Exit.Click
        Me.Close()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A cancelled prompt or a failed save keeps the window open.
        If data_chk() = False Then
            e.Cancel = True
            Exit Sub
        End If
        If Login Then funLogout()
    End Sub

    ''' <summary>The recent files, newest first, in the registry and in the ファイル menu.</summary>
    Private Sub recent_list()
        Dim i As Integer
        Dim name As String
        ' Only the recent-file entries carry a Tag, so fixed menu items stay. Removing from the
        ' end keeps the remaining indexes valid.
        For i = Mnu_File.DropDownItems.Count - 1 To 0 Step -1
            If Mnu_File.DropDownItems(i).Tag IsNot Nothing Then Mnu_File.DropDownItems.RemoveAt(i)
        Next
        For i = 0 To RecentMax - 1
            name = GetRegValue(RecentReg, "File" & (i + 1))
            If name <> "" Then
                ' The leading & and number give the entry its access key. The Tag keeps the bare
                ' path that Mnu_Recent_Click opens.
                Dim item As New ToolStripMenuItem("&" & (i + 1) & " " & name) With {.Tag = name}
                AddHandler item.Click, AddressOf Mnu_Recent_Click
                ' Each entry goes just above Mnu_Exit, so File1 to File4 appear in order.
                Mnu_File.DropDownItems.Insert(Mnu_File.DropDownItems.IndexOf(Mnu_Exit), item)
            End If
        Next
    End Sub

    Private Sub recent_add(ByVal name As String)
        Dim i As Integer
        Dim names As New List(Of String)
        ' The new name goes first, followed by the stored names minus blanks and minus this name.
        ' Example: stored A,B,C,D and name C give C,A,B,D; a new name E gives E,A,B,C,D, and D
        ' drops off when only four are written.
        names.Add(name)
        For i = 0 To RecentMax - 1
            Dim s As String = GetRegValue(RecentReg, "File" & (i + 1))
            If s <> "" And s <> name Then names.Add(s)
        Next
        For i = 0 To Math.Min(names.Count, RecentMax) - 1
            SetRegValue(RecentReg, "File" & (i + 1), names(i))
        Next
        Call recent_list()
    End Sub

    Private Sub Mnu_Recent_Click(sender As Object, e As EventArgs)
        If data_chk() = False Then Exit Sub
        Call data_open(CType(sender, ToolStripMenuItem).Tag)
    End Sub

    '----- 入力 -----
    ''' <summary>Opens a dialog over the main window; after OK the section is recomputed and redrawn.</summary>
    Private Sub dlg_show(ByVal dlg As Form)
        ' Only OK triggers recomputing and redrawing; the dialog is disposed either way.
        If dlg.ShowDialog(Me) = DialogResult.OK Then
            Call blk_check()
            pic_gm_Paint()
        End If
        dlg.Dispose()
    End Sub

    Private Sub Mnu_Ground_Click(sender As Object, e As EventArgs) Handles Mnu_Ground.Click
        dlg_show(New Dialog2)
    End Sub

    Private Sub Mnu_Support_Click(sender As Object, e As EventArgs) Handles Mnu_Support.Click
        dlg_show(New Dialog1)
    End Sub

    Private Sub Mnu_LandSoil_Click(sender As Object, e As EventArgs) Handles Mnu_LandSoil.Click
        dlg_show(New Dialog7)
    End Sub

    Private Sub Mnu_BodySoil_Click(sender As Object, e As EventArgs) Handles Mnu_BodySoil.Click
        dlg_show(New Dialog8)
    End Sub

    Private Sub Mnu_Custom_Click(sender As Object, e As EventArgs) Handles Mnu_Custom.Click
        dlg_show(New Dialog9)
    End Sub

    ''' <summary>body_no becomes the first free block slot; False when all 20 are used.</summary>
    Private Function blk_free() As Boolean
        Dim i As Integer
        For i = 0 To 19
            ' Tp -1 marks a free slot. The first free slot is chosen and left in the shared
            ' body_no for Dialog3 or Dialog5 to fill.
            If cbdy.bl(i).a.Tp = -1 Then
                body_no = i
                Return True
            End If
        Next
        MessageBox.Show("ブロックの総数が制限値の20個を越えます。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return False
    End Function

    Private Sub Mnu_AddRect_Click(sender As Object, e As EventArgs) Handles Mnu_AddRect.Click
        If blk_free() Then dlg_show(New Dialog3(0))
    End Sub

    Private Sub Mnu_AddFree_Click(sender As Object, e As EventArgs) Handles Mnu_AddFree.Click
        If blk_free() Then dlg_show(New Dialog5(0))
    End Sub

    '----- 断面のマウス操作 -----
    ''' <summary>The block whose label is nearest the mouse, within a few pixels; -1 for none.</summary>
    Private Function blk_at(ByVal e As MouseEventArgs) As Integer
        ' Pixels become world coordinates, with y flipped, and the 8-pixel tolerance is scaled
        ' too. Example: with D_scl 20 and x_min -2, e.X 100 gives x 3 and a tolerance of 0.4.
        Return sel_pnt(e.X / D_scl + x_min, y_max - e.Y / D_scl, 8 / D_scl)
    End Function

    Private Sub pic_gm_MouseClick(sender As Object, e As MouseEventArgs) Handles pic_gm.MouseClick
        sel_no = blk_at(e)
        pic_gm_Paint()
    End Sub

    Private Sub pic_gm_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pic_gm.MouseDoubleClick
        sel_no = blk_at(e)
        If sel_no < 0 Then Exit Sub
        body_no = sel_no
        ' Tp 1 opens Dialog3, Tp 0 opens Dialog5, and Tp 6 or 7 opens Dialog8; any other type
        ' opens nothing. The argument 1 here differs from the 0 used by the add commands.
        Select Case cbdy.bl(body_no).a.Tp
            Case 1
                dlg_show(New Dialog3(1))
            Case 0
                dlg_show(New Dialog5(1))
            Case 6, 7
                dlg_show(New Dialog8)
        End Select
    End Sub

    ''' <summary>
    ''' Shows the world coordinates, marks the nearest outline point and names the nearest soil
    ''' boundary point.
    ''' </summary>
    Private Sub pic_gm_MouseMove(sender As Object, e As MouseEventArgs) Handles pic_gm.MouseMove
        Dim n, p As Integer
        Dim gx As Double = e.X / D_scl + x_min
        Dim gy As Double = y_max - e.Y / D_scl
        Dim s As String = "X=" & Format(gx, "0.000") & "  Y=" & Format(gy, "0.000")
        ' A result of 1 means a key point lies within the tolerance; oldx and oldy are then read
        ' as that point's position.
        Dim k As Integer = IIf(sel_kpt(gx, gy, 8 / D_scl, oldx, oldy, -1) = 1, 1, 0)
        If k = 1 Then s &= "  構成点(" & Format(oldx, "0.000") & ", " & Format(oldy, "0.000") & ")"
        ' Both soil boundaries, 0 and 1, are checked, and each hit is shown 1-based, for example
        ' 土質境界1-3.
        For n = 0 To 1
            p = sel_spt(gx, gy, 8 / D_scl, n)
            If p >= 0 Then s &= "  土質境界" & (n + 1) & "-" & (p + 1)
        Next
        Lbl_Status.Text = s
        ' The picture changes only while a key point is marked, or when its mark goes.
        If k = 1 Or key_sw = 1 Then
            key_sw = k
            pic_gm_Paint()
        End If
    End Sub

    '----- 計算 -----
    ''' <summary>
    ''' The protect check, then the calculation files CDMMJKN.CAL and CDMMBLK.CAL in CDMM_PATH.
    ''' </summary>
    Private Sub Mnu_Run_Click(sender As Object, e As EventArgs) Handles Mnu_Run.Click
        Dim sw As Integer
        Call GetNetMode()
        ' A negative funLogin result falls back to the network key when NetKey_Avoid allows it.
        ' Even a positive network result must still pass NetKey_LCheck.
        SP_MODE = funLogin()
        If SP_MODE < 0 And NetKey_Avoid() Then
            SP_MODE = NetKey_Check(g_Avoid)
            If SP_MODE > 0 Then SP_MODE = NetKey_LCheck()
        End If
        ' Any negative result stops here, before savefile, so no calculation file is written.
        If SP_MODE < 0 Then
            MessageBox.Show("プロテクトが確認できません。計算処理を中止します。", "認証エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Login = True
        Expiry_Msg(Me)
        Call savefile("CAL", 1, sw)
    End Sub

    Private Sub Mnu_Result_Click(sender As Object, e As EventArgs) Handles Mnu_Result.Click
        dlg_show(New Dialog11)
    End Sub

    Private Sub init_data()
        Dim i As Integer
        ' Every shared record is reset, including the indexed ones: 3 entries of d_pnt/cgai/cdjk,
        ' 21 of Sh_Blk, 16 of mken/NamiC and M_JSK+1 of mjib.
        cinf.Init()
        cork.Init()
        csnd.Init()
        cken.Init()
        cthk.Init()
        cjsk.Init()
        cbdy.Init()
        csp.Init()
        ccst.Init()
        For i = 0 To 2
            d_pnt(i).Init()
            cgai(i).Init()
            cdjk(i).Init()
        Next
        For i = 0 To 20
            Sh_Blk(i).Init()
        Next
        minf.Init()
        mcnt.Init()
        msaf.Init()
        mjsk.Init()
        mdat.Init()
        mmkj.Init()
        msp.Init()
        NamiA.Init()
        NamiB.Init()
        Mrds.Init()
        For i = 0 To 15
            mken(i).Init()
            NamiC(i).Init()
        Next
        For i = 0 To M_JSK
            mjib(i).Init()
        Next
        Call input_data()
        sel_no = -1
        key_sw = 0
    End Sub

    ''' <summary>
    ''' Draws the section into pic_gm's image, so it also works while the window is hidden.
    ''' </summary>
    Public Sub pic_gm_Paint()
        Dim i As Integer
        ' A zero-size picture, such as a minimised window, can't back a Bitmap.
        If pic_gm.Width < 1 Or pic_gm.Height < 1 Then Exit Sub
        Dim bmp As New Bitmap(pic_gm.Width, pic_gm.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.Black)
        For i = 0 To 19
            ' The selected block is drawn with mode 1 and all others with mode 0.
            If i = sel_no Then
                blk_dsp(g, i, 1)
            Else
                blk_dsp(g, i, 0)
            End If
        Next
        heki_dsp(g)
        '地表面
        If cthk.tk = 1 And Tkjs > 1 Then
            Dim pt(Tkjs - 1) As Point
            For i = 0 To Tkjs - 1
                ' This is the inverse of blk_at's mapping, truncated by Fix. Example: x_min -2,
                ' D_scl 20 and tihyo_x 3 give pixel 100.
                pt(i) = New Point(Fix((Tkj(i).tihyo_x - x_min) * D_scl), Fix((y_max - Tkj(i).tihyo_y) * D_scl))
            Next
            g.DrawLines(Pens.Orange, pt)
        End If
        line_p_disp(g)
        knt_dtpnt_disp(g, 1)
        knt_disp(g)
        rwl_disp(g)
        ' The key-point mark is drawn last, on top of everything else.
        If key_sw = 1 Then point_mark(g, 1)
        g.Dispose()
        ' The old image is disposed only after the new one is assigned, so the PictureBox never
        ' holds a disposed image.
        Dim old As Image = pic_gm.Image
        pic_gm.Image = bmp
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Private Sub pic_gm_Resize(sender As Object, e As EventArgs) Handles pic_gm.Resize
        ' Resize can fire before the block array exists; blk_check and drawing need it.
        If cbdy.bl Is Nothing Then Exit Sub
        zx_bas = pic_gm.Width
        zy_bas = pic_gm.Height
        Call blk_check()
        pic_gm_Paint()
    End Sub
End Class
