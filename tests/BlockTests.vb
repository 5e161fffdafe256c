''' <summary>Blocks on the section: add, pick and edit.</summary>
Public Class BlockTests
    Private Shared Sub Mouse(ByVal f As Form1, ByVal what As String, ByVal x As Double, ByVal y As Double)
        ' The world point maps to a pixel the same way pic_gm_Paint maps it, with a click count of
        ' 2 for a double-click. The protected Control method is called by reflection, which raises
        ' the event that Form1's handler receives.
        Dim e As New MouseEventArgs(MouseButtons.Left, If(what = "OnMouseDoubleClick", 2, 1), CInt((x - x_min) * D_scl), CInt((y_max - y) * D_scl), 0)
        GetType(Control).GetMethod(what, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.pic_gm, New Object() {e})
    End Sub

    ''' <summary>The colour drawn at the world point (x, y).</summary>
    Private Shared Function PixelAt(ByVal f As Form1, ByVal x As Double, ByVal y As Double) As Integer
        ' Fix truncates exactly as pic_gm_Paint does, so this reads the pixel drawn for that
        ' point.
        Return CType(f.pic_gm.Image, Bitmap).GetPixel(Fix((x - x_min) * D_scl), Fix((y_max - y) * D_scl)).ToArgb()
    End Function

    <Fact>
    Public Sub AddRect_TakesTheFirstFreeSlotsAndDrawsThem()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 AddRect(4, 3, 0, -3)
                 AddRect(2, 2, 6, -2)
                 ' The two rectangles fill slots 0 and 1 in turn, leaving slot 2 free.
                 Assert.Equal(1, cbdy.bl(0).a.Tp)
                 Assert.Equal(1, cbdy.bl(1).a.Tp)
                 Assert.Equal(1, Blk_Name(1))
                 Assert.Equal(-1, cbdy.bl(2).a.Tp)
                 ' With nothing selected, both blocks are drawn in white.
                 Assert.Equal(Color.White.ToArgb(), PixelAt(f, 0, -1.5))
                 Assert.Equal(Color.White.ToArgb(), PixelAt(f, 8, -1))
             End Sub)
    End Sub

    <Fact>
    Public Sub AddBlock_WithAllTwentySlotsUsed_IsRefused()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 For i = 0 To 19
                     ' With every Tp set to 0, blk_free finds no slot with Tp -1. The error box is
                     ' then the only message, and no dialog opens.
                     cbdy.bl(i).a.Tp = 0
                 Next
                 Dim seen = Answer(Sub() f.Mnu_AddFree.PerformClick())
                 Assert.Equal(1, seen.Count)
                 Assert.Contains("ブロックの総数が制限値の20個を越えます。", seen(0))
             End Sub)
    End Sub

    <Fact>
    Public Sub Click_PicksTheBlockAtItsLabel_AndNoneFarAway()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 AddRect(4, 3, 0, -3)
                 AddRect(2, 2, 6, -2)
                 ' Point (7, -1) lies near the second block's label, so that block turns yellow
                 ' while the first stays white. Point (3, 4) is far from both, so the selection
                 ' clears.
                 Mouse(f, "OnMouseClick", 7, -1)
                 Assert.Equal(Color.Yellow.ToArgb(), PixelAt(f, 8, -1))
                 Assert.Equal(Color.White.ToArgb(), PixelAt(f, 0, -1.5))
                 Mouse(f, "OnMouseClick", 3, 4)
                 Assert.Equal(Color.White.ToArgb(), PixelAt(f, 8, -1))
             End Sub)
    End Sub

    <Fact>
    Public Sub DoubleClick_EditsThatBlockAndNoOther()
        OnUi(Sub()
                 Dim f As Form1 = NewSection()
                 AddRect(4, 3, 0, -3)
                 AddRect(2, 2, 6, -2)
                 ' The dialog opened by the double-click edits slot 1, the picked block. Slot 0
                 ' keeping its first x of 4.0 shows no other block changed.
                 Answer(Sub() Mouse(f, "OnMouseDoubleClick", 7, -1), Sub(d) RectAnswer(d, 5, 2, 6, -2))
                 Assert.Equal(5.0, cbdy.bl(1).b.x(0))
                 Assert.Equal(11.0, cbdy.bl(1).b.x(12))
                 Assert.Equal(4.0, cbdy.bl(0).b.x(0))
             End Sub)
    End Sub
End Class
