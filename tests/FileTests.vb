''' <summary>The ファイル menu: new, open, save, recent files and the check for unsaved changes.</summary>
Public Class FileTests
    Implements IClassFixture(Of RecentFilesKept)

    Private Function MakeSection() As Form1
        Dim f As Form1 = NewSection()
        AddRect(4, 3, 1, -2)
        cinf.wtl(2) = 1.5
        cthk.tk = 1
        cthk.xx(0) = -5 : cthk.yy(0) = 2
        cthk.xx(1) = 10 : cthk.yy(1) = 3
        ccnt.tk = 2
        Return f
    End Function

    ''' <summary>The entry of the recent files in the ファイル menu that opens name.</summary>
    Private Function RecentItem(ByVal f As Form1, ByVal name As String) As ToolStripItem
        For Each i As ToolStripItem In f.Mnu_File.DropDownItems
            If Equals(i.Tag, name) Then Return i
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SaveAsAndOpen_BringTheSectionBack_AndAFileThatCannotBeWrittenGivesItsMessage()
        OnUi(Sub()
                 Dim name As String = Path.Combine(TempDir(), "SEC1")
                 Dim f As Form1 = MakeSection()
                 Answer(Sub() f.Mnu_SaveAs.PerformClick(), FileAnswer(name & ".MSJ"))
                 Assert.True(File.Exists(name & ".MSJ") And File.Exists(name & ".MBJ"))
                 NewSection()
                 Assert.Equal(-1, cbdy.bl(0).a.Tp)
                 Answer(Sub() f.Mnu_Open.PerformClick(), FileAnswer(name & ".MSJ"))
                 Assert.Equal(1, cbdy.bl(0).a.Tp)
                 Assert.Equal(4.0, cbdy.bl(0).b.x(0))
                 Assert.Equal(1.0, cbdy.bl(0).b.x(13) - cbdy.bl(0).b.x(0))
                 Assert.Equal(1.5, cinf.wtl(2))
                 Assert.Equal(2, Tkjs)
                 Assert.Equal(10.0, Tkj(1).tihyo_x)
                 Directory.CreateDirectory(name & "X.MSJ")
                 Dim sw As Integer
                 Dim seen = Answer(Sub() savefile(name & "X", 0, sw))
                 Assert.Equal(-1, sw)
                 Assert.Contains(seen, Function(s) s.Contains("条件ﾌｧｲﾙ(.MSJ)に書き込み出来ません。"))
             End Sub)
    End Sub

    <Fact>
    Public Sub RecentFile_ComesBackFromTheRegistryAfterTheWindowIsMadeAgain()
        OnUi(Sub()
                 Dim name As String = Path.Combine(TempDir(), "SEC2")
                 Dim f As Form1 = MakeSection()
                 Answer(Sub() f.Mnu_SaveAs.PerformClick(), FileAnswer(name & ".MSJ"))
                 f = NewMainForm()
                 Assert.Equal(-1, cbdy.bl(0).a.Tp)
                 Dim item As ToolStripItem = RecentItem(f, name)
                 Assert.NotNull(item)
                 Answer(Sub() item.PerformClick(), AddressOf AnswerNo)
                 Assert.Equal(1, cbdy.bl(0).a.Tp)
             End Sub)
    End Sub

    <Fact>
    Public Sub UnsavedCheck_SeesAnEditAfterASaveAndNoneRightAfter()
        OnUi(Sub()
                 Dim name As String = Path.Combine(TempDir(), "SEC3")
                 Dim f As Form1 = MakeSection()
                 Answer(Sub() f.Mnu_SaveAs.PerformClick(), FileAnswer(name & ".MSJ"))
                 Assert.Empty(Answer(Sub() f.Mnu_New.PerformClick()))
                 Answer(Sub() f.Mnu_Open.PerformClick(), FileAnswer(name & ".MSJ"))
                 AddRect(2, 2, 8, -2)
                 Dim seen = Answer(Sub() f.Mnu_New.PerformClick())
                 Assert.Contains(seen, Function(s) s.Contains("データが変更されています。"))
                 Assert.Equal(1, cbdy.bl(1).a.Tp)
                 Answer(Sub() f.Mnu_Save.PerformClick())
                 Assert.Empty(Answer(Sub() f.Mnu_New.PerformClick()))
                 Assert.Equal(-1, cbdy.bl(1).a.Tp)
             End Sub)
    End Sub

    <Fact>
    Public Sub Open_MissingOrCutShortFile_ShowsItsMessageAndGoesOn()
        OnUi(Sub()
                 Dim name As String = Path.Combine(TempDir(), "SEC4")
                 Dim f As Form1 = NewSection()
                 File.WriteAllText(name & ".MSJ", "*000020" & vbCrLf & "untitled" & vbCrLf & "2024,1,1" & vbCrLf)
                 Dim seen = Answer(Sub() f.Mnu_Open.PerformClick(), FileAnswer(name & ".MSJ"))
                 Assert.Contains(seen, Function(s) s.Contains("条件ﾌｧｲﾙ(.MSJ)が読み込み出来ません。"))
                 File.Delete(name & ".MSJ")
                 Dim item As ToolStripItem = RecentItem(f, name)
                 seen = Answer(Sub() item.PerformClick(), AddressOf AnswerNo)
                 Assert.Contains(seen, Function(s) s.Contains("条件ﾌｧｲﾙ(.MSJ)が読み込み出来ません。"))
                 Assert.True(f.Visible)
                 AddRect(1, 1, 0, 0)
                 Assert.Equal(1, cbdy.bl(0).a.Tp)
             End Sub)
    End Sub
End Class
