Option Strict Off
Option Explicit On
''' <summary>
''' Checks a serial string, showing a message and returning False for each failed check; both checks
''' always run.
''' </summary>
Module basSrialChk
    'Srial NO Check
    Public Function funChkSrial(ByVal sno As String)
        funChkSrial = True
        ' Only shorter strings fail; longer ones pass.
        If Len(sno) < 12 Then
            MsgBox("ｼﾘｱﾙﾅﾝﾊﾞｰは12桁です", vbOKOnly, "ｼﾘｱﾙﾅﾝﾊﾞｰｴﾗｰ")
            funChkSrial = False
        End If
        ' The prefix check applies only when NetMode is 0.
        If NetMode = 0 Then
            If Mid(sno, 1, 5) <> "PPPPS" And Mid(sno, 1, 5) <> "WCDM5" Then
                MsgBox("ｼﾘｱﾙﾅﾝﾊﾞｰｴﾗｰ", vbOKOnly, "ｴﾗｰ")
                funChkSrial = False
            End If
        End If


    End Function
 
End Module
