' Stand-in for the licence kit's expiry notice FrmExpiry: a plain form that shows the last day of
' use and the days left, with the check box ChkView to stop showing it.
Namespace AECLicense2
    Public Class FrmExpiry
        Inherits Form

        Public ChkView As New CheckBox
        Private ReadOnly LblMsg As New Label
        Private ReadOnly BtnOK As New Button

        Public Sub New()
            Text = "利用期限"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterParent
            ClientSize = New Size(320, 120)
            LblMsg.SetBounds(12, 12, 296, 36)
            ChkView.SetBounds(12, 54, 296, 22)
            ChkView.Text = "今後このメッセージを表示しない"
            BtnOK.SetBounds(232, 84, 76, 26)
            BtnOK.Text = "OK"
            BtnOK.DialogResult = DialogResult.OK
            AcceptButton = BtnOK
            Controls.AddRange(New Control() {LblMsg, ChkView, BtnOK})
        End Sub

        Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal lastDate As String, ByVal days As Integer, ByVal sw As String) As DialogResult
            LblMsg.Text = "利用期限は " & lastDate & " です。" & vbCrLf & "残り " & days & " 日です。"
            Return ShowDialog(owner)
        End Function
    End Class
End Namespace
