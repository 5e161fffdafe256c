''' <summary>The 計算 menu: the protect check, the calculation files and the results.</summary>
Public Class CalcTests
    <Fact>
    Public Sub Run_RefusedByTheProtectCheck_WritesNoCalculationFile()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 AddRect(4, 3, 0, -3)
                 ' The file is deleted first, so its absence afterwards shows the refused run
                 ' wrote nothing, rather than finding a leftover.
                 File.Delete(Path.Combine(CDMM_PATH, "CDMMJKN.CAL"))
                 ' Answer collects the message box texts; the protect check refuses in this run.
                 Dim seen = Answer(Sub() f.Mnu_Run.PerformClick())
                 Assert.Contains(seen, Function(s) s.Contains("計算処理を中止します。"))
                 Assert.False(File.Exists(Path.Combine(CDMM_PATH, "CDMMJKN.CAL")))
             End Sub)
    End Sub

    ' Behind the protect check, as the calculation command goes on past it.
    <Fact>
    Public Sub SaveCal_WritesBothFiles_AndRefusesABrokenSection()
        OnUi(Sub()
                 ' sw starts at -1, so reading 0 afterwards proves savefile set it.
                 Dim sw As Integer = -1
                 NewSection()
                 AddRect(4, 3, 0, -3)
                 File.Delete(Path.Combine(CDMM_PATH, "CDMMBLK.CAL"))
                 Answer(Sub() savefile("CAL", 1, sw))
                 Assert.Equal(0, sw)
                 ' The first line of CDMMJKN.CAL is compared as an exact string.
                 Assert.Equal("*000020", File.ReadAllLines(Path.Combine(CDMM_PATH, "CDMMJKN.CAL"))(0))
                 Assert.True(File.Exists(Path.Combine(CDMM_PATH, "CDMMBLK.CAL")))
                 ' A support layer with d1 -1 and d2 -5 is refused by savefile, which sets sw to
                 ' -1 and shows the sloping-layer message.
                 ckjb.d1 = -1
                 ckjb.d2 = -5
                 Dim seen = Answer(Sub() savefile("CAL", 1, sw))
                 Assert.Equal(-1, sw)
                 Assert.Contains(seen, Function(s) s.Contains("支持層面が傾斜する場合は"))
             End Sub)
    End Sub

    <Fact>
    Public Sub Results_ShowPassAndFail_AndAMissingFileGivesItsMessage()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 Dim anz As String = Path.Combine(CDMM_PATH, "CAL_ANZ.DAT")
                 ' The result file holds a first line with a value and a flag, followed by 15
                 ' identical lines. Dialog11 shows the value with three decimals and marks ○ or ×.
                 File.WriteAllLines(anz, {"123456789012,1"}.Concat(Enumerable.Repeat("2,1,0,1", 15)).ToArray())
                 Dim marks As New List(Of String)
                 Dim seen = Answer(Sub() f.Mnu_Result.PerformClick(),
                        Sub(d)
                            ' The handler runs for every dialog shown, so only Dialog11's labels
                            ' are read.
                            If Not TypeOf d Is Dialog11 Then Exit Sub
                            marks.Add(Ctl(d, "Lbl_0201").Text)
                            marks.Add(Ctl(d, "Lbl_0203").Text)
                            marks.Add(Ctl(d, "Lbl_0101").Text.Substring(0, 16))
                        End Sub)
                 Assert.Equal(New String() {"○", "×", "123456789012.000"}, marks.ToArray())
                 Assert.DoesNotContain(seen, Function(s) s.Contains("計算結果ﾌｧｲﾙ(CAL_ANZ.DAT)が読み込み出来ません。"))
                 ' With the file gone, opening the results again gives the read-error message.
                 File.Delete(anz)
                 seen = Answer(Sub() f.Mnu_Result.PerformClick())
                 Assert.Contains(seen, Function(s) s.Contains("計算結果ﾌｧｲﾙ(CAL_ANZ.DAT)が読み込み出来ません。"))
             End Sub)
    End Sub
End Class
