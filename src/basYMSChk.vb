' Warns when the usage period ending at LMDate is close, and remembers in exdmsg.txt beside the
' executable whether the user chose to suppress the warning. Expiry_Msg checks ymsChkFlag first,
' then computes the days left and reads, resets or writes the stored flag through Expiry_Get,
' Expiry_Kill and Expiry_Set. LMDate is also filled by the record functions in basNetKey.
Option Strict Off
Option Explicit On
Module basYMSChk

    Public Const ExpiryF As String = "exdmsg.txt"               ' CJＦ (期限ﾌｧｲﾙﾈｰﾑ)

    Public LCDate As String                   ' CJ 利用可能期間
    ''' <summary>
    ''' Date text taken from field 5 of the NetKey record. It must parse as a date before Expiry_Msg
    ''' uses it.
    ''' </summary>
    Public LMDate As String
    Public TDDate As String                   ' CJ SRIALNOの計算月 (YYYY/MM/DD)
    ''' <summary>
    ''' Warnings start once fewer than this many days remain.
    ''' </summary>
    Public Const LRDays As Integer = 30         ' CJ 利用期間残数(の表示を始める日数)
    Public g_ModeFlag As Integer   ' HDDと日付による認証モード
    '--------------------------------------------------------------------.
    ' Func : ﾍﾞﾝﾀﾞｰｻｰﾊﾞｰ利用でｼﾘｱﾙﾅﾝﾊﾞｰの使用料チェックやライセンスを採用する場合にはこのモジュールを組み込む
    ' CLASS : All 【g_pLicense】
    '-----------------------------------------------------------------'
    Function ymsChkFlag() As Boolean
        ' The result is True in NetMode 0 when LMDate is a date and the tenth character of
        ' Srial_No is R, and in NetMode 2 when g_ModeFlag is 1. Any other NetMode, including 99,
        ' gives False.
        Dim blnFlg As Boolean
        blnFlg = False
        Select Case NetMode
            Case 0
                ' ------- スタンドアロン ----------------------------------------

                If IsDate(LMDate) = True And Mid(Srial_No, 10, 1) = "R" Then blnFlg = True
            Case 2
                If g_ModeFlag = 1 Then blnFlg = True
        End Select
        ymsChkFlag = blnFlg
    End Function
    '-----------------------------------------------------------------------------------------
    ' Name  : Expiry_Set
    ' Desc  : exdmsgの書き込み
    ' Args  : wSw  0--表示しない、1---表示する。
    ' Returns : True...正常  Fase....異常
    '-----------------------------------------------------------------------------------------
    Function Expiry_Set(ByVal wSw As String) As Boolean
        Expiry_Set = True
        Try
            ' Overwrites the file with wSw alone and no line break; Expiry_Get reads it back with
            ' ReadLine.
            Dim objWriter As New System.IO.StreamWriter(Application.StartupPath + "\" + ExpiryF, False, System.Text.Encoding.GetEncoding("Shift-JIS"))
            objWriter.Write(wSw)
            objWriter.Close()
        Catch ex As Exception
            Expiry_Set = False
            MessageBox.Show("例外が発生しました。" + vbCrLf + ex.Message, "エラー(Expiry_Set)", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
        End Try
    End Function

    '-----------------------------------------------------------------------------------------
    ' Name  : Expiry_Get
    ' Desc  : exdmsgから1行読み込みます。
    ' Args  : none
    ' Returns : 0--表示しない(ファイルが存在しなかった場合も)、1---表示する、E---異常。
    '-----------------------------------------------------------------------------------------
    Public Function Expiry_Get() As String
        Dim wSw As String

        ' A missing file counts as 0. A first line other than 0 or 1, including Nothing from an
        ' empty file, gives E, and so does a read error.
        If Dir$(Application.StartupPath + "\" + ExpiryF) <> "" Then
            wSw = ""
            Try
                Dim objReader As New System.IO.StreamReader(Application.StartupPath + "\" + ExpiryF, System.Text.Encoding.GetEncoding("Shift-JIS"))
                Dim wWork As String = objReader.ReadLine
                objReader.Close()
                If wWork = "0" Or wWork = "1" Then
                    wSw = wWork
                Else
                    wSw = "E"
                End If
            Catch ex As Exception
                wSw = "E"
            Finally
            End Try
        Else
            wSw = "0"
        End If
        Expiry_Get = wSw

    End Function
    '-----------------------------------------------------------------------------------------
    ' Name  : Expiry_Kill
    ' Desc  : exdmsgを消去します。
    ' Args  : none
    ' Returns : True...正常  Fase....異常
    '-----------------------------------------------------------------------------------------
    Public Function Expiry_Kill() As Boolean
        ' When the file is absent nothing is assigned, so the result is False, the same as a
        ' failed delete.
        If Dir$(Application.StartupPath + "\" + ExpiryF) <> "" Then
            Try
                Kill(Application.StartupPath + "\" + ExpiryF)
                Expiry_Kill = True
            Catch ex As Exception
                Expiry_Kill = False
            End Try
        End If
    End Function
    '-----------------------------------------------------------------------------------------
    ' Name  : Expiry_Msg
    ' Desc  : 利用期間が切迫している場合にメッセージを表示する
    ' Args  : wOwner 表示をおこなおうとしているフォーム名
    ' Returns : None
    '-----------------------------------------------------------------------------------------
    Public Sub Expiry_Msg(ByVal wOwner As Form)
        Dim wSw As String
        Dim wDays As Integer

        If ymsChkFlag() = True Then
            If TDDate = "" Then Exit Sub
            ' wDays counts the days left including today. With LMDate ten days after Today,
            ' DateDiff gives 10 and wDays is 11. Once LMDate is more than a day past, wDays is
            ' negative and nothing happens.
            wDays = DateDiff(DateInterval.Day, Today, DateValue(LMDate)) + 1
            If wDays >= 0 Then
                If wDays < LRDays Then
                    wSw = Expiry_Get()
                    ' A stored 1 skips the dialog. A 0 or a missing file shows it, and E first
                    ' removes the unreadable file.
                    If wSw <> "1" Then
                        If wSw = "E" Then
                            Expiry_Kill()
                        End If
                        Expiry.ShowDialog(wOwner, LMDate, wDays, "0")
                        ' The checkbox state after the dialog closes becomes the stored flag;
                        ' checked stores 1, which hides later warnings.
                        Select Case Expiry.ChkView.CheckState
                            Case CheckState.Checked
                                wSw = "1"
                            Case Else
                                wSw = "0"
                        End Select
                        ' If writing fails the file is removed, so the next read falls back to 0.
                        If Expiry_Set(wSw) = False Then  ' (再)初期化
                            Expiry_Kill()
                        End If
                    End If
                Else
                    ' With LRDays or more left the flag is cleared, so the warning shows again
                    ' when the end date next draws close.
                    Expiry_Kill()
                End If
            End If
        End If

    End Sub

End Module
