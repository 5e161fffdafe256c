''' <summary>The grid controls, through the dialogs as the main window opens them.</summary>
Public Class GridTests
    Private Function AddFreeBlock(ByVal points As Double(,)) As List(Of String)
        Dim f As Form1 = MainForm()
        Return Answer(Sub() f.Mnu_AddFree.PerformClick(),
                      Sub(d)
                          If Not TypeOf d Is Dialog5 Then Exit Sub
                          Dim g As AEC_GRID = CType(d, Dialog5).AeC_GRID1
                          For i = 0 To points.GetUpperBound(0)
                              TypeCell(g, i, 0, CStr(points(i, 0)))
                              TypeCell(g, i, 1, CStr(points(i, 1)))
                          Next
                          SetText(d, "Txt_002", "20")
                          SetText(d, "Txt_003", "18")
                          SetText(d, "Txt_004", "10")
                          Press(d, "OK_Button")
                      End Sub)
    End Function

    <Fact>
    Public Sub FreeBlock_TypedPointsBecomeTheOutline()
        OnUi(Sub()
            NewSection()
            AddFreeBlock(New Double(,) {{0, 0}, {4, 0}, {4, 3}, {0, 3}})
            Assert.Equal(0, cbdy.bl(0).a.Tp)
            Assert.Equal(4, cbdy.bl(0).b.Np)
            Dim xs As New List(Of Double), ys As New List(Of Double)
            For i = 0 To 3
                xs.Add(cbdy.bl(0).b.x(i))
                ys.Add(cbdy.bl(0).b.y(i))
            Next
            xs.Sort()
            ys.Sort()
            Assert.Equal(New Double() {0, 0, 4, 4}, xs.ToArray())
            Assert.Equal(New Double() {0, 0, 3, 3}, ys.ToArray())
            Assert.Equal(9999.0, cbdy.bl(0).b.x(4))
            Assert.Equal(2.0, cbdy.bl(0).b.bx)
             End Sub)
    End Sub

    <Fact>
    Public Sub FreeBlock_FewerThanThreePointsAreRefused()
        OnUi(Sub()
            NewSection()
            Dim seen = AddFreeBlock(New Double(,) {{0, 0}, {4, 0}})
            Assert.Contains(seen, Function(s) s.Contains("ブロックの構成点は3点以上必要です。"))
            Assert.Equal(-1, cbdy.bl(0).a.Tp)
             End Sub)
    End Sub

    <Fact>
    Public Sub LandSoil_ClayTakesNoFrictionAngleWhileSandDoes()
        OnUi(Sub()
            NewSection()
            Dim clay, sand As Boolean
            Answer(Sub() MainForm().Mnu_LandSoil.PerformClick(),
                   Sub(d)
                       If Not TypeOf d Is Dialog7 Then Exit Sub
                       Dim g As GARDENIA_GRID = CType(d, Dialog7).GardeNia_GRID1
                       TypeCell(g, 0, 0, "5")
                       g(1, 0).Value = "粘性土"
                       TypeCell(g, 1, 0, "0")
                       g(1, 1).Value = "砂質土"
                       clay = TypeCell(g, 0, 4, "30")
                       sand = TypeCell(g, 1, 4, "30")
                       Assert.Equal(g.GARDENIA_CellBackColorNotEdit, g(4, 0).Style.BackColor)
                       Assert.Equal(2, g.GARDENIA_RowCount)
                       Assert.Equal("5.000", g(0, 0).Value)
                   End Sub)
            Assert.False(clay)
            Assert.True(sand)
             End Sub)
    End Sub

    <Fact>
    Public Sub RightClickMenu_InsertsAndDeletesRowsWithinTheData()
        OnUi(Sub()
            NewSection()
            Dim col0 As New List(Of String)
            Dim counts As New List(Of Integer)
            Answer(Sub() MainForm().Mnu_AddFree.PerformClick(),
                   Sub(d)
                       If Not TypeOf d Is Dialog5 Then Exit Sub
                       Dim g As AEC_GRID = CType(d, Dialog5).AeC_GRID1
                       For i = 0 To 2
                           TypeCell(g, i, 0, CStr(i + 1))
                           TypeCell(g, i, 1, "0")
                       Next
                       Dim menu As ContextMenuStrip = GetType(GRID_BASE).GetField("LineMenu", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(g)
                       g.GetType().GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, New Object() {New DataGridViewCellMouseEventArgs(0, 1, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))})
                       menu.Items(0).PerformClick()
                       counts.Add(g.AEC_RowCount)
                       For i = 0 To 3
                           col0.Add("" & g(0, i).Value)
                       Next
                       menu.Close()
                       g.GetType().GetMethod("OnCellMouseDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(g, New Object() {New DataGridViewCellMouseEventArgs(0, 0, 1, 1, New MouseEventArgs(MouseButtons.Right, 1, 1, 1, 0))})
                       menu.Items(1).PerformClick()
                       counts.Add(g.AEC_RowCount)
                       col0.Add("" & g(0, 0).Value)
                       col0.Add("" & g(0, 3).Value)
                       menu.Close()
                   End Sub)
            Assert.Equal(New Integer() {4, 3}, counts.ToArray())
            Assert.Equal(New String() {"1.000", "", "2.000", "3.000", "", ""}, col0.ToArray())
             End Sub)
    End Sub
End Class
