''' <summary>
''' Asked by OpenDataFile_TJ3 when the .TJ3 holds both the allowable-stress cases and the ultimate
''' cases: the choice goes to minf.csw, 1 for 常時＋地震時 and 2 for 暴浪時.
''' </summary>
Public Class Dialog12

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        If Opt_1201.Checked = True Then
            minf.csw = 1
        Else
            minf.csw = 2
        End If
        DialogResult = Windows.Forms.DialogResult.OK
        Close()
    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub Dialog12_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If minf.csw = 2 Then
            Opt_1202.Checked = True
        Else
            Opt_1201.Checked = True
        End If
    End Sub
End Class
