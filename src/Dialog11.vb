''' <summary>
''' Fills a table of labels on dialog load from the results file CAL_ANZ.DAT, one comma-separated
''' line per row, each giving a value r and a limit S. Each pair goes through one of three
''' formatters (kk_string, kk_string2, kk_string3), which return a right-aligned comparison text and
''' a ○/× mark through ByRef arguments; these go into a pair of labels. cinf.Tp decides which rows
''' are shown and which header texts are replaced. Lines must be read in file order, so rows that
''' are hidden for the current Tp are still read. Any read or parse error shows a message and closes
''' the form.
''' </summary>
Public Class Dialog11

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Dialog11_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim sr As System.IO.StreamReader
        Dim dd As String = ""
        Dim sw As String = ""
        Dim r As Double
        Dim S As Double
        Dim ss() As String

        ' The file is opened by a bare relative name, so the current drive and directory must
        ' point at CDMM_PATH first.
        ChDrive(CDMM_PATH) : ChDir(CDMM_PATH)

        ' Everything after this jumps to L0 on error. That covers a missing file, a file with
        ' fewer lines (ReadLine returns Nothing and Split then fails) and a line with too few
        ' fields (index out of range).
        On Error GoTo L0

        ' The results file is decoded as Shift_JIS.
        sr = My.Computer.FileSystem.OpenTextFileReader("CAL_ANZ.DAT", System.Text.Encoding.GetEncoding("shift_jis"))

        ' kk_string2 marks ○ when r is at least S. kk_string marks ○ when r is below S.
        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string2(dd, r, S, sw)
        Lbl_0101.Text = dd
        Lbl_0201.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string2(dd, r, S, sw)
        Lbl_0102.Text = dd
        Lbl_0202.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string(dd, r, S, sw)
        Lbl_0103.Text = dd
        Lbl_0203.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        ' When Tp is 2 the parsed values are discarded, but the line must still be read to keep
        ' the following rows aligned.
        If cinf.Tp <> 2 Then
            kk_string(dd, r, S, sw)
            Lbl_0104.Text = dd
            Lbl_0204.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp <> 2 Then
            kk_string(dd, r, S, sw)
            Lbl_0105.Text = dd
            Lbl_0205.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp = 1 Then
            kk_string(dd, r, S, sw)
            Lbl_0106.Text = dd
            Lbl_0206.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        ' This row takes its limit from the fourth field rather than the second.
        S = Val(ss(3))
        If cinf.Tp = 1 Then
            kk_string2(dd, r, S, sw)
            Lbl_0107.Text = dd
            Lbl_0207.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        ' When Tp is 2, this row replaces the fourth row in Lbl_0104/Lbl_0204 and uses kk_string3,
        ' so r equal to S counts as ○.
        If cinf.Tp = 2 Then
            kk_string3(dd, r, S, sw)
            Lbl_0104.Text = dd
            Lbl_0204.Text = sw
        End If

        ' The next eight lines repeat the same pattern and Tp rules for the Lbl_03xx/Lbl_04xx
        ' columns.
        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string2(dd, r, S, sw)
        Lbl_0301.Text = dd
        Lbl_0401.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string2(dd, r, S, sw)
        Lbl_0302.Text = dd
        Lbl_0402.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        kk_string(dd, r, S, sw)
        Lbl_0303.Text = dd
        Lbl_0403.Text = sw

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp <> 2 Then
            kk_string(dd, r, S, sw)
            Lbl_0304.Text = dd
            Lbl_0404.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp <> 2 Then
            kk_string(dd, r, S, sw)
            Lbl_0305.Text = dd
            Lbl_0405.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp = 1 Then
            kk_string(dd, r, S, sw)
            Lbl_0306.Text = dd
            Lbl_0406.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(3))
        If cinf.Tp = 1 Then
            kk_string2(dd, r, S, sw)
            Lbl_0307.Text = dd
            Lbl_0407.Text = sw
        End If

        ss = sr.ReadLine().Split(","c)
        r = Val(ss(0))
        S = Val(ss(1))
        If cinf.Tp = 2 Then
            kk_string3(dd, r, S, sw)
            Lbl_0304.Text = dd
            Lbl_0404.Text = sw
        End If
        sr.Close()

        ' Header labels change only for Tp 0 and 2. Other values keep the designer text.
        If cinf.Tp = 0 Then
            Label12.Text = "せん断"
            Label13.Text = ""
            Label14.Text = ""
        ElseIf cinf.Tp = 2 Then
            Label11.Text = "内部応力"
            Label12.Text = ""
            Label13.Text = ""
            Label14.Text = ""
        End If
        Exit Sub

L0:
        MsgBox("計算結果ﾌｧｲﾙ(CAL_ANZ.DAT)が読み込み出来ません。", MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "異常終了")
        ' sr is still Nothing if the open itself failed, so it is only closed when it was
        ' assigned.
        If sr IsNot Nothing Then sr.Close()
        Me.Close()
        Exit Sub

    End Sub
    ''' <summary>
    ''' r is padded on the left to 11 characters. For example, 12.5 formats as "12.500", 6
    ''' characters, so 5 spaces are added. A longer r gets no padding and no truncation.
    ''' </summary>
    Public Sub kk_string(ByRef kk As String, ByVal r As Double, ByVal S As Double, ByRef sw As String)

        kk = Space(Math.Max(0, 11 - Len(Format(r, "####0.000")))) & Format(r, "####0.000")
        If r < S Then
            kk = kk & " ＜ "
            sw = "○"
        Else
            kk = kk & " ≧ "
            sw = "×"
        End If
        ' An S wider than 11 characters is shown as asterisks. Otherwise S is padded to 11
        ' characters, and the two trailing spaces in the format string carry through.
        If Len(Format(S, "####0.000")) > 11 Then kk = kk & " **********  " : Exit Sub
        kk = kk & Space(11 - Len(Format(S, "####0.000"))) & Format(S, "####0.000  ")

    End Sub
    Public Sub kk_string2(ByRef kk As String, ByVal r As Double, ByVal S As Double, ByRef sw As String)

        ' Same layout as kk_string, but the marks are inverted: r below S gives ×.
        kk = Space(Math.Max(0, 11 - Len(Format(r, "####0.000")))) & Format(r, "####0.000")
        If r < S Then
            kk = kk & " ＜ "
            sw = "×"
        Else
            kk = kk & " ≧ "
            sw = "○"
        End If
        If Len(Format(S, "####0.000")) > 11 Then kk = kk & " **********  " : Exit Sub
        kk = kk & Space(11 - Len(Format(S, "####0.000"))) & Format(S, "####0.000  ")

    End Sub
    Public Sub kk_string3(ByRef kk As String, ByVal r As Double, ByVal S As Double, ByRef sw As String)

        kk = Space(Math.Max(0, 11 - Len(Format(r, "####0.000")))) & Format(r, "####0.000")
        ' Unlike the other two, this formatter treats equality as passing and shows ≦.
        If r <= S Then
            kk = kk & " ≦ "
            sw = "○"
        Else
            kk = kk & " ＞ "
            sw = "×"
        End If
        If Len(Format(S, "####0.000")) > 11 Then kk = kk & " **********  " : Exit Sub
        kk = kk & Space(11 - Len(Format(S, "####0.000"))) & Format(S, "####0.000  ")

    End Sub

End Class
