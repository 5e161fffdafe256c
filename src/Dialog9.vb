''' <summary>
''' Loads a fixed-order, Shift-JIS settings file from CDMM_PATH into the shared ccst structure when
''' the dialog opens, and shows those values in its text boxes and option buttons. OK reads the
''' controls back into ccst and rewrites the whole file in the same line order. Cancel closes
''' without saving. The seven numeric boxes share handlers that select all text on the first click
''' and reformat the number to three decimals when focus leaves. The Select_Mode flag links those
''' two handlers.
''' </summary>
Public Class Dialog9

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click

        ' Val takes the leading numeric part of the text, so "12abc" becomes 12 and empty text
        ' becomes 0; nothing else checks the input.
        ccst.h_masatu = Val(Txt_0101.Text)
        ccst.n_houkai(0) = Val(Txt_0102.Text)
        ccst.n_houkai(1) = Val(Txt_0103.Text)
        ccst.atumitu = Val(Txt_0104.Text)
        ccst.seisi = Val(Txt_0105.Text)
        ccst.tihyou_d = Val(Txt_0106.Text)
        ccst.n_pit = Val(Txt_0107.Text)

        ' Each option group maps its checked button to a code. If no button in a group is checked,
        ' the field keeps the value loaded earlier.
        If Opt_0112.Checked Then ccst.mds = 0

        If Opt_0113.Checked Then ccst.mds = 1

        If Opt_0114.Checked Then ccst.mds = 2

        If Opt_0115.Checked Then ccst.mds = 3

        If Opt_0106.Checked Then ccst.marume = 0

        If Opt_0107.Checked Then ccst.marume = 1

        If Opt_0101.Checked Then ccst.kcal = 0

        If Opt_0102.Checked Then ccst.kcal = 1

        If Opt_0103.Checked Then ccst.kcal = 2

        ' Two-button groups use Else, so anything but the first button checked gives 1.
        If Opt_0104.Checked Then ccst.s_maru = 0 Else ccst.s_maru = 1


        If Opt_0108.Checked Then ccst.rw = 0 Else ccst.rw = 1

        If Opt_0110.Checked Then ccst.lw = 0 Else ccst.lw = 1

        ' The file name is relative, so the working drive and directory are switched to CDMM_PATH
        ' first, and they stay changed afterwards.
        ChDrive(CDMM_PATH)
        ChDir(CDMM_PATH)
        Dim sw As System.IO.StreamWriter
        ' False overwrites the whole file instead of appending. The line order must match the read
        ' order in Dialog9_Load: one value per line, except the two n_houkai values, which share a
        ' line joined by a comma.
        sw = My.Computer.FileSystem.OpenTextFileWriter("CDM_DAT.CST", False, System.Text.Encoding.GetEncoding("shift_jis"))
        sw.WriteLine(ccst.h_masatu.ToString)
        Dim smsg As String
        smsg = ccst.n_houkai(0).ToString + "," + ccst.n_houkai(1).ToString
        sw.WriteLine(smsg)
        sw.WriteLine(ccst.atumitu.ToString)
        sw.WriteLine(ccst.seisi.ToString)
        sw.WriteLine(ccst.tihyou_d.ToString)
        sw.WriteLine(ccst.mds.ToString)
        ' nk, en and jdv have no controls, so they are written as held in ccst, which Dialog9_Load
        ' sets to 0.
        sw.WriteLine(ccst.nk.ToString)
        sw.WriteLine(ccst.kcal.ToString)
        sw.WriteLine(ccst.s_maru.ToString)
        sw.WriteLine(ccst.rw.ToString)
        sw.WriteLine(ccst.lw.ToString)
        sw.WriteLine(ccst.n_pit.ToString)
        sw.WriteLine(ccst.en.ToString)
        sw.WriteLine(ccst.jdv.ToString)
        sw.WriteLine(ccst.marume.ToString)
        sw.Close()
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click

    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Dialog9_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any error while opening or reading, including a missing file, jumps to L0. Fields
        ' already read stay changed in ccst and the controls are left unfilled.
        On Error GoTo L0
        ChDrive(CDMM_PATH)
        ChDir(CDMM_PATH)
        Dim sr As System.IO.StreamReader
        sr = My.Computer.FileSystem.OpenTextFileReader("CDM_DAT.CST", System.Text.Encoding.GetEncoding("shift_jis"))
        Dim l As String = ""
        l = sr.ReadLine()
        ccst.h_masatu = Val(l)
        l = sr.ReadLine()
        Dim str As String()
        ' Both collapse angles share one comma-separated line. If the comma is missing, str(1)
        ' fails and control goes to L0.
        str = l.Split(","c)
        ccst.n_houkai(0) = Val(str(0))
        ccst.n_houkai(1) = Val(str(1))
        l = sr.ReadLine()
        ccst.atumitu = Val(l)
        l = sr.ReadLine()
        ccst.seisi = Val(l)
        l = sr.ReadLine()
        ccst.tihyou_d = Val(l)
        l = sr.ReadLine()
        ccst.mds = CInt(Val(l))
        l = sr.ReadLine()
        ccst.nk = CInt(Val(l))
        l = sr.ReadLine()
        ccst.kcal = CInt(Val(l))
        l = sr.ReadLine()
        ccst.s_maru = CInt(Val(l))
        l = sr.ReadLine()
        ccst.rw = CInt(Val(l))
        l = sr.ReadLine()
        ccst.lw = CInt(Val(l))
        l = sr.ReadLine()
        ccst.n_pit = Val(l)
        l = sr.ReadLine()
        ccst.en = CInt(Val(l))
        ' Defaults for the last two lines, used when a shorter file ends before them, because
        ' ReadLine returns Nothing at the end of the file.
        ccst.jdv = 1
        ccst.marume = 0
        l = sr.ReadLine()
        If Not IsNothing(l) Then ccst.jdv = CInt(Val(l))
        l = sr.ReadLine()
        If Not IsNothing(l) Then ccst.marume = CInt(Val(l))
        sr.Close()

        ' These three are set to 0 whatever the file held, so OK writes 0 for each.
        ccst.jdv = 0
        ccst.en = 0
        ccst.nk = 0

        ' "###0.000" shows three decimals, so 2.5 becomes "2.500".
        Txt_0101.Text = Format(ccst.h_masatu, "###0.000")
        Txt_0102.Text = Format(ccst.n_houkai(0), "###0.000")
        Txt_0103.Text = Format(ccst.n_houkai(1), "###0.000")
        Txt_0104.Text = Format(ccst.atumitu, "###0.000")
        Txt_0105.Text = Format(ccst.seisi, "###0.000")
        Txt_0106.Text = Format(ccst.tihyou_d, "###0.000")
        Txt_0107.Text = Format(ccst.n_pit, "###0.000")
        If ccst.mds = 0 Then Opt_0112.Checked = True
        If ccst.mds = 1 Then Opt_0113.Checked = True
        If ccst.mds = 2 Then Opt_0114.Checked = True
        If ccst.mds = 3 Then Opt_0115.Checked = True
        If ccst.marume = 0 Then Opt_0106.Checked = True
        If ccst.marume = 1 Then Opt_0107.Checked = True
        If ccst.kcal = 0 Then Opt_0101.Checked = True
        If ccst.kcal = 1 Then Opt_0102.Checked = True
        If ccst.kcal = 2 Then Opt_0103.Checked = True
        ' Any value other than 0 selects the second button of the pair.
        If ccst.s_maru = 0 Then Opt_0104.Checked = True Else Opt_0105.Checked = True
        If ccst.rw = 0 Then Opt_0108.Checked = True Else Opt_0109.Checked = True
        If ccst.lw = 0 Then Opt_0110.Checked = True Else Opt_0111.Checked = True

        Exit Sub
L0:
        MsgBox("カスタムﾌｧｲﾙ(CDM_DAT.CST)が読み込み出来ません。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        ' sr is still Nothing if opening the file failed.
        If sr IsNot Nothing Then sr.Close()
    End Sub

    Private Sub Txt_0101_MouseDown(sender As Object, e As MouseEventArgs) Handles Txt_0101.MouseDown, Txt_0102.MouseDown, Txt_0103.MouseDown, Txt_0104.MouseDown, Txt_0105.MouseDown, Txt_0106.MouseDown, Txt_0107.MouseDown
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Only the first click selects all text. Later clicks place the caret normally until
        ' LostFocus clears the flag.
        If Select_Mode = False Then
            txt.SelectionStart = 0
            txt.SelectionLength = txt.Text.Length
            Select_Mode = True
        End If
    End Sub

    Private Sub Txt_0101_LostFocus(sender As Object, e As EventArgs) Handles Txt_0101.LostFocus, Txt_0102.LostFocus, Txt_0103.LostFocus, Txt_0104.LostFocus, Txt_0105.LostFocus, Txt_0106.LostFocus, Txt_0107.LostFocus
        Dim txt As TextBox
        txt = CType(sender, TextBox)
        ' Normalizes the entry, so "1.5x" becomes "1.500" and empty text becomes "0.000".
        txt.Text = Format(Val(txt.Text), "0.000")
        Select_Mode = False
    End Sub

    Private Sub Txt_0101_TextChanged(sender As Object, e As EventArgs) Handles Txt_0101.TextChanged

    End Sub

End Class
