''' <summary>The 入力 menu: each dialog as the main window opens it, with its values stored where the program reads them.</summary>
Public Class InputTests
    <Fact>
    Public Sub SupportLayer_StoresWeightAndAngle_AndRefusesAZeroWeight()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 Dim nr As String = ""
                 Answer(Sub() f.Mnu_Support.PerformClick(),
                        Sub(d)
                            If Not TypeOf d Is Dialog1 Then Exit Sub
                            CType(Ctl(d, "Opt_0501"), RadioButton).Checked = True
                            SetText(d, "Txt_0501", "18")
                            SetText(d, "Txt_0503", "30")
                            SetText(d, "Txt_0506", "30")
                            nr = Ctl(d, "Lbl_0505").Text
                            Press(d, "OK_Button")
                        End Sub)
                 Assert.Equal(18.0, csji.jyuuryou)
                 Assert.Equal(30.0, csji.n_masatu)
                 Assert.Equal("15.67", nr)
                 Dim seen = Answer(Sub() f.Mnu_Support.PerformClick(),
                                   Sub(d)
                                       If Not TypeOf d Is Dialog1 Then Exit Sub
                                       SetText(d, "Txt_0501", "0")
                                       Press(d, "OK_Button")
                                   End Sub)
                 Assert.Contains(seen, Function(s) s.Contains("単位体積重量の入力値に誤りがあります。"))
                 Assert.Equal(18.0, csji.jyuuryou)
             End Sub)
    End Sub

    <Fact>
    Public Sub GroundSurface_StoresItsPoints()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 Answer(Sub() f.Mnu_Ground.PerformClick(),
                        Sub(d)
                            If Not TypeOf d Is Dialog2 Then Exit Sub
                            Dim g = CType(d, Dialog2)
                            g.Opt_0402.Checked = True
                            TypeCell(g.GardeNia_GRID1, 0, 0, "0")
                            TypeCell(g.GardeNia_GRID1, 0, 1, "5")
                            TypeCell(g.GardeNia_GRID1, 1, 0, "20")
                            TypeCell(g.GardeNia_GRID1, 1, 1, "4")
                            TypeCell(g.GardeNia_GRID2, 0, 0, "3")
                            TypeCell(g.GardeNia_GRID2, 0, 1, "18")
                            TypeCell(g.GardeNia_GRID2, 0, 2, "9")
                            Press(d, "OK_Button")
                        End Sub)
                 Assert.Equal(1, cthk.tk)
                 Assert.Equal(2, ccnt.tk)
                 Assert.Equal(20.0, cthk.xx(1))
                 Assert.Equal(4.0, cthk.yy(1))
                 Assert.Equal(18.0, cthk.kuutyuu(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub LandSoil_StoresTheLayers()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 ckjb.d2 = -20
                 Answer(Sub() f.Mnu_LandSoil.PerformClick(),
                        Sub(d)
                            If Not TypeOf d Is Dialog7 Then Exit Sub
                            Dim g As GARDENIA_GRID = CType(d, Dialog7).GardeNia_GRID1
                            Dim rows = {New String() {"0", "砂質土", "18", "10", "30"}, New String() {"-8", "粘性土", "17", "7", ""}}
                            For i = 0 To 1
                                Dim r = rows(i)
                                TypeCell(g, i, 0, r(0))
                                g(1, i).Value = r(1)
                                TypeCell(g, i, 2, r(2))
                                TypeCell(g, i, 3, r(3))
                                If r(4) <> "" Then TypeCell(g, i, 4, r(4))
                            Next
                            Press(d, "OK_Button")
                        End Sub)
                 Assert.Equal(0, cdjk(1).No(0).dsw)
                 Assert.Equal(30.0, cdjk(1).No(0).n_masatu)
                 Assert.Equal(1, cdjk(1).No(1).dsw)
                 Assert.Equal(-8.0, cdjk(1).No(0).kagen)
                 Assert.Equal(-20.0, cdjk(1).No(1).kagen)
                 Assert.Equal(3, d_pnt(1).Nd)
             End Sub)
    End Sub

    <Fact>
    Public Sub ImprovedBody_LayersBecomeBlocks()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 Dim seen = Answer(Sub() f.Mnu_BodySoil.PerformClick(),
                        Sub(d)
                            If Not TypeOf d Is Dialog8 Then Exit Sub
                            Dim g As AEC_GRID = CType(d, Dialog8).AeC_GRID1
                            SetText(d, "Txt_0301", "0")
                            SetText(d, "Txt_0302", "10")
                            SetText(d, "Txt_0303", "-12")
                            SetText(d, "Txt_0304", "-12")
                            For c = 1 To 5
                                TypeCell(g, 0, c, {"", "0", "0", "18", "10", "20"}(c))
                                TypeCell(g, 1, c, {"", "-6", "-6", "17", "8", "19"}(c))
                            Next
                            Press(d, "OK_Button")
                        End Sub)
                 Assert.True(cbdy.bl(0).a.Tp = 6 Or cbdy.bl(0).a.Tp = 7, String.Join(";", seen))
                 Assert.True(cbdy.bl(1).a.Tp = 6 Or cbdy.bl(1).a.Tp = 7)
                 Assert.Equal(-1, cbdy.bl(2).a.Tp)
                 Assert.Equal(-12.0, ckjb.d1)
                 ' A free slot only before the layer left, and one row more than layers.
                 For m = 2 To 19 : cbdy.bl(m).a.Tp = 1 : Next
                 cbdy.bl(0).a.Tp = -1
                 Answer(Sub() f.Mnu_BodySoil.PerformClick(),
                        Sub(d)
                            If Not TypeOf d Is Dialog8 Then Exit Sub
                            Dim g As AEC_GRID = CType(d, Dialog8).AeC_GRID1
                            TypeCell(g, 1, 0, "下層")
                            For c = 1 To 5
                                TypeCell(g, 1, c, {"", "-9", "-9", "17", "8", "19"}(c))
                            Next
                            Press(d, "OK_Button")
                        End Sub)
                 Assert.True(cbdy.bl(0).a.Tp = 6 Or cbdy.bl(0).a.Tp = 7)
                 Assert.Equal("下層", cbdy.bl(1).b.Nm)
             End Sub)
    End Sub

    <Fact>
    Public Sub Customize_WritesTheSettingsFileThatTheDefaultsReadBack()
        OnUi(Sub()
                 Dim cst As String = Path.Combine(CDMM_PATH, "CDM_DAT.CST")
                 Dim shipped As String = File.ReadAllText(cst)
                 Try
                     Dim f As Form1 = NewSection()
                     Answer(Sub() f.Mnu_Custom.PerformClick(),
                            Sub(d)
                                If Not TypeOf d Is Dialog9 Then Exit Sub
                                SetText(d, "Txt_0101", "0.25")
                                SetText(d, "Txt_0103", "40")
                                Press(d, "OK_Button")
                            End Sub)
                     ccst.h_masatu = 0
                     ccst.n_houkai(1) = 0
                     NewSection()
                     Assert.Equal(0.25, ccst.h_masatu)
                     Assert.Equal(40.0, ccst.n_houkai(1))
                 Finally
                     File.WriteAllText(cst, shipped)
                 End Try
             End Sub)
    End Sub
End Class
