''' <summary>
''' Checks that a fresh start of the main window reads the constants file beside the test binaries,
''' sets Tp of all twenty blocks to -1, and paints an image the size of pic_gm.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub Start_LoadsDefaultsAndDrawsTheSection()
        OnUi(Sub()
            Dim cst As String = Path.Combine(AppContext.BaseDirectory, "CDM_DAT.CST")
            Dim shipped As String = File.ReadAllText(cst)
            Try
                ' Nine empty lines follow the three values; n_houkai(1) must hold the second
                ' number on the 30,35 line.
                File.WriteAllText(cst, "0.5" & vbCrLf & "30,35" & vbCrLf & "1.2" & vbCrLf & String.Join(vbCrLf, New String(8) {}))
                Dim f As Form1 = NewMainForm()
                For n = 0 To 19
                    Assert.Equal(-1, cbdy.bl(n).a.Tp)
                Next
                Assert.Equal(0.5, ccst.h_masatu)
                Assert.Equal(35.0, ccst.n_houkai(1))
                Assert.Equal(1.2, ccst.atumitu)
                Assert.Equal(1, ccst.jdv)
                Assert.Equal(Path.GetFullPath(AppContext.BaseDirectory).TrimEnd("/"c), CDMM_PATH)
                Assert.NotNull(Expiry)
                Assert.Equal(f.pic_gm.Size, f.pic_gm.Image.Size)
            Finally
                ' Runs even after a failed assertion, so other tests still read the shipped file.
                File.WriteAllText(cst, shipped)
            End Try
             End Sub)
    End Sub
End Class
