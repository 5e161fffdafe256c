' Keeps a one-line license record in NetKey.DAT in the working directory. Its fields are joined by
' a full-width asterisk, passed through g_WebLicense.ProtectedString before writing and
' UnProtectedString after reading, and stored in Shift_JIS. NetKey_Create writes a fresh record
' marked OFF and NetKey_On flips it to ON. NetKey_Check and NetKey_LCheck test the record against
' the clock, the stored limit and the adapter text, refresh its timestamp on success and delete
' the file on most failures. Field 5 carries LMDate, shared with basYMSChk: NetKey_Create stores
' whatever LMDate holds, and NetKey_Limit and NetKey_Check load it back.
Option Strict Off
Option Explicit On
Module basNetKey
    Public g_Avoid As Boolean
    ''' <summary>
    ''' Shared instance used for every Protected/UnProtected round trip of the record and for
    ''' Get_Nic.
    ''' </summary>
    Public g_WebLicense As New AECLicense2.WebLicense
    ''' <summary>
    ''' Rebuilds an existing record with field 4 set to ON and fields 0 to 3 and 5 kept, or deletes
    ''' the file when the record does not decode. It does nothing when the file is absent and
    ''' returns -1 on every path.
    ''' </summary>
    Function NetKey_On() As Integer
        Dim LR As Integer
        Dim strCreate, strCreate2 As String

        LR = -1
        If My.Computer.FileSystem.FileExists("NetKey.DAT") = True Then
            Dim objReader As New System.IO.StreamReader("NetKey.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
            strCreate = objReader.ReadLine
            objReader.Close()

            ' An empty result from UnProtectedString is treated as an unreadable record.
            strCreate = g_WebLicense.UnProtectedString(strCreate)
            If strCreate = "" Then
                My.Computer.FileSystem.DeleteFile("NetKey.DAT")
            Else
                ' Under Option Strict Off the third argument True becomes the Limit -1, so every
                ' field is split. A record with fewer than six fields makes the indexing below
                ' throw.
                Dim BLK() As String = Split(strCreate, "＊", True)
                strCreate2 = BLK(0) & "＊" & BLK(1) & "＊" & BLK(2) & "＊" & BLK(3) & "＊" & "ON" & "＊" & BLK(5)
                strCreate2 = g_WebLicense.ProtectedString(strCreate2)
                ' False overwrites rather than appends, so the file keeps exactly one record.
                Dim objWrite As New System.IO.StreamWriter("NetKey.DAT", False, System.Text.Encoding.GetEncoding("shift_jis"))
                objWrite.WriteLine(strCreate2)
                objWrite.Close()
            End If
        End If
        Return LR
    End Function
    ''' <summary>
    ''' Expects NetKey.DAT to exist, because the StreamReader constructor throws otherwise. It
    ''' returns field 2 as text and loads field 5 into LMDate. rval reports whether the record
    ''' decoded; a bad record is deleted and "0" is returned.
    ''' </summary>
    Function NetKey_Limit(ByRef rval As Boolean) As String
        Dim strCreate, LRDate As String
        Dim objReader As New System.IO.StreamReader("NetKey.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
        strCreate = objReader.ReadLine
        objReader.Close()

        strCreate = g_WebLicense.UnProtectedString(strCreate)
        If strCreate = "" Then
            My.Computer.FileSystem.DeleteFile("NetKey.DAT")
            LRDate = "0"
            rval = False
        Else
            Dim BLK() As String = Split(strCreate, "＊", True)
            LRDate = BLK(2)
            LMDate = BLK(5)
            rval = True
        End If
        Return LRDate
    End Function
    ''' <summary>
    ''' On success, rewrites the record with field 3 set to the current time and field 4 set to ON,
    ''' and returns 1. Every failure deletes the file, shows a critical message and returns -1.
    ''' Times are seconds counted by DateDiff from local 1970/1/1 to Now.
    ''' </summary>
    Function NetKey_LCheck() As Integer
        Dim protectTime, ValidTime As Long
        Dim LR As Integer
        Dim strCreate, strCreate2 As String
        Dim objReader As New System.IO.StreamReader("NetKey.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
        strCreate = objReader.ReadLine
        objReader.Close()

        strCreate = g_WebLicense.UnProtectedString(strCreate)
        If strCreate = "" Then
            My.Computer.FileSystem.DeleteFile("NetKey.DAT")
            LR = -1
        Else
            Dim BLK() As String = Split(strCreate, "＊", True)
            ' Fields 2 and 3 convert implicitly to Long. A limit of 0 fails the first test, since
            ' any current time exceeds it.
            ValidTime = BLK(2)
            protectTime = BLK(3)
            If DateDiff("s", "1970/1/1 0:0:0", Now) > ValidTime Then
                My.Computer.FileSystem.DeleteFile("NetKey.DAT")
                LR = -1
                MsgBox("利用期限を超過しました。計算処理を中止します。", vbCritical, "認証エラー")
            Else
                ' A stored timestamp later than now means the clock reads earlier than it did at
                ' the last write.
                If protectTime > (DateDiff("s", "1970/1/1 0:0:0", Now)) Then
                    My.Computer.FileSystem.DeleteFile("NetKey.DAT")
                    LR = -1
                    MsgBox("登録情報に異常があるか利用期限を超過しました。計算処理を中止します。", vbCritical, "認証エラー")
                Else
                    ' Each success rewrites field 3, so this gap is measured from the previous
                    ' successful check, not from creation.
                    If ((DateDiff("s", "1970/1/1 0:0:0", Now)) - protectTime) > 8553600 Then
                        My.Computer.FileSystem.DeleteFile("NetKey.DAT")
                        LR = -1
                        MsgBox("認証回避の期限を超過しました。計算処理を中止します。", vbCritical, "認証エラー")
                    Else
                        strCreate2 = BLK(0) & "＊" & BLK(1) & "＊" & BLK(2) & "＊" & (DateDiff("s", "1970/1/1 0:0:0", Now)) & "＊" & "ON" & "＊" & BLK(5)
                        strCreate2 = g_WebLicense.ProtectedString(strCreate2)
                        Dim objWrite As New System.IO.StreamWriter("NetKey.DAT", False, System.Text.Encoding.GetEncoding("shift_jis"))
                        objWrite.WriteLine(strCreate2)
                        objWrite.Close()
                        LR = 1
                    End If
                End If
            End If
        End If
        Return LR
    End Function
    ''' <summary>
    ''' Writes a new OFF record: code 219, the second output of Get_Nic, the limit LMT, the current
    ''' time and the current LMDate. LMDate must be set before the call, because its value at that
    ''' moment becomes field 5. Returns 0, the default value of LR.
    ''' </summary>
    Function NetKey_Create(ByVal LMT As String) As Integer
        Dim PPNo, strCreate, IPAddr As String
        Dim LR As Integer
        PPNo = ""
        IPAddr = ""
        g_WebLicense.Get_Nic(PPNo, IPAddr)
        strCreate = "219" & "＊" & IPAddr & "＊" & LMT & "＊" & (DateDiff("s", "1970/1/1 0:0:0", Now)) & "＊" & "OFF" & "＊" & LMDate
        strCreate = g_WebLicense.ProtectedString(strCreate)
        Dim objWrite As New System.IO.StreamWriter("NetKey.DAT", False, System.Text.Encoding.GetEncoding("shift_jis"))
        objWrite.WriteLine(strCreate)
        objWrite.Close()
        Return LR

    End Function
    ''' <summary>
    ''' Returns the resulting SP_MODE: 1 when authentication is skipped, -1 when halted, or SP_MODE
    ''' unchanged when the record is empty or marked OFF. Avoid is only overwritten when field 4 is
    ''' exactly ON or OFF.
    ''' </summary>
    Function NetKey_Check(ByRef Avoid As Boolean) As Integer
        Dim strCreate, PPNo As String
        Dim LLimit, protectTime As Long
        Dim LR, i, idx As Integer
        Dim SvrCode As Integer
        Dim objReader As New System.IO.StreamReader("NetKey.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
        strCreate = objReader.ReadLine
        objReader.Close()

        strCreate = g_WebLicense.UnProtectedString(strCreate)
        If strCreate = "" Then
            LR = SP_MODE    'access-offline
        Else
            Dim BLK() As String = Split(strCreate, "＊", True)
            SvrCode = BLK(0)
            PPNo = BLK(1)
            LLimit = BLK(2)
            protectTime = BLK(3)
            LMDate = BLK(5)
            If BLK(4) = "ON" Then Avoid = True
            If BLK(4) = "OFF" Then Avoid = False
            If Avoid = False Then
                MsgBox("通信回線は正常です。認証回避の処理は停止しました。", vbExclamation, "ステータス")
                LR = SP_MODE
                Return LR
            End If
            ' A zero limit becomes one hour from now, capped at 23:59:59 of LMDate, so an hour
            ' that would run past that day ends at its last second. On success the computed limit
            ' is written back, so later calls no longer see 0.
            If LLimit = 0 Then
                LLimit = (DateDiff("s", "1970/1/1 0:0:0", Now)) + 3600
                If LLimit > DateDiff("s", "1970/1/1 0:0:0", LMDate & " 23:59:59") Then
                    LLimit = DateDiff("s", "1970/1/1 0:0:0", LMDate & " 23:59:59")
                End If
            End If
            ' SP_MODE starts at 1 and each failed test below lowers it. None of the tests exits
            ' early, so a later test can override an earlier one.
            SP_MODE = 1
            If ((DateDiff("s", "1970/1/1 0:0:0", Now)) - protectTime) > 8553600 Then
                SP_MODE = -2
            End If
            If SvrCode <> 219 Then SP_MODE = -2
            Dim LMac As String = ""
            Dim strAdpName As String
            Dim RR As Integer
            strAdpName = ""
            RR = g_WebLicense.Get_Nic(strAdpName, LMac)
            ' Each colon-separated part of the current adapter text is searched for inside field
            ' 1. For example, LMac 00:1A:2B passes if 00, 1A or 2B appears anywhere in the stored
            ' text.
            Dim CAP() As String = Split(LMac, ":", True)
            idx = 0
            For i = 0 To UBound(CAP)
                If InStr(1, PPNo, CAP(i)) Then
                    idx = 1
                    Exit For
                End If
            Next
            If idx = 0 Then
                SP_MODE = -2
            End If
            ' -3 marks no match together with a negative Get_Nic result. The two time tests after
            ' it can still replace it with -2.
            If idx = 0 And RR < 0 Then  'Network loadtype
                SP_MODE = -3
            End If
            If protectTime > (DateDiff("s", "1970/1/1 0:0:0", Now)) Then SP_MODE = -2
            If LLimit < (DateDiff("s", "1970/1/1 0:0:0", Now)) Then SP_MODE = -2
            ' The record is rewritten with the possibly new limit and the current time, and
            ' NetMode becomes 99.
            If SP_MODE = 1 Then
                strCreate = "219" & "＊" & PPNo & "＊" & LLimit & "＊" & (DateDiff("s", "1970/1/1 0:0:0", Now)) & "＊" & "ON" & "＊" & BLK(5)
                strCreate = g_WebLicense.ProtectedString(strCreate)
                Dim objWrite As New System.IO.StreamWriter("NetKey.DAT", False, System.Text.Encoding.GetEncoding("shift_jis"))
                objWrite.WriteLine(strCreate)
                objWrite.Close()
                NetMode = 99
                MsgBox("認証サーバーに障害があるとして認証を回避しました。", vbExclamation, "認証回避")
            Else
                ' With -3 the file is kept, so a later call can try again. Every other failure
                ' deletes it.
                If SP_MODE = -3 Then    'Network load error
                    SP_MODE = -1    'system_Halt
                    MsgBox("ネットワークが有効ではありません。回避処理を中止します。", vbCritical, "認証エラー")
                Else
                    Kill("NetKey.DAT")
                    SP_MODE = -1    'system_Halt
                    MsgBox("登録情報に異常があるか利用期限を超過しました。回避処理を中止します。", vbCritical, "認証エラー")
                End If
            End If
            LR = SP_MODE
        End If
        Return LR
    End Function
    ''' <summary>
    ''' True only when NetKey.DAT exists, decodes to a non-empty string and its field 2 converts to
    ''' a nonzero Long. A record created with limit 0 therefore reports False.
    ''' </summary>
    Function NetKey_Avoid() As Boolean
        Dim strCreate As String
        Dim caps() As String
        If My.Computer.FileSystem.FileExists("NetKey.DAT") = False Then Return False
        Dim objReader As New System.IO.StreamReader("NetKey.DAT", System.Text.Encoding.GetEncoding("shift_jis"))
        strCreate = objReader.ReadLine
        objReader.Close()

        strCreate = g_WebLicense.UnProtectedString(strCreate)
        If strCreate = "" Then Return False
        caps = Split(strCreate, "＊")
        If CLng(caps(2)) = 0 Then
            Return False
        End If
        Return True
    End Function
End Module
