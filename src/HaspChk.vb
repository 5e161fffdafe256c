' Checks a HASP protection key using the file AECPRO.KEY and the login and logout calls in
' AECHSP32.DLL. GetNetMode reads that file and normalises its second line. It also sets NetMode
' and SP_MODE, and turns the first line's twelve characters into Srial_No through key_tbl.
' funLogin repeats that conversion, passes Srial_No to basSrialChk.funChkSrial, and only then
' calls HaspLogIn. funLogout calls HaspLogOut with SP_MODE, so it sees SP_MODE's default of 0
' unless GetNetMode ran first.
Imports System.Runtime.InteropServices

Module HaspChk

    ''' <summary>
    ''' Every argument goes to the DLL by value as a 32-bit Integer; funLogin fills them from the
    ''' private constants below, in this order, and returns the DLL's Integer result.
    ''' </summary>
    Public Declare Function HaspLogIn Lib "AECHSP32.DLL" (ByVal SeedCode As Integer, ByVal ProgramNum As Integer, _
                ByVal pass1 As Integer, ByVal pass2 As Integer, _
                ByVal RetValue1 As Integer, ByVal RetValue2 As Integer, _
                ByVal RetValue3 As Integer, ByVal RetValue4 As Integer) As Integer
    ''' <summary>
    ''' Takes the same eight values as HaspLogIn, plus LoginMode, which funLogout supplies from the
    ''' shared SP_MODE.
    ''' </summary>
    Public Declare Function HaspLogOut Lib "AECHSP32.DLL" (ByVal SeedCode As Integer, ByVal ProgramNum As Integer, _
                ByVal pass1 As Integer, ByVal pass2 As Integer, _
                ByVal RetValue1 As Integer, ByVal RetValue2 As Integer, _
                ByVal RetValue3 As Integer, ByVal RetValue4 As Integer, _
                ByVal LoginMode As Integer) As Integer

    '下記以降の数値はプログラム種別毎に異なります　必ず修正してください。
    Public Const ProgramNum As Integer = 219                                    'プログラム種別
    Public Const ProgramNum_old As Integer = 219                                'プログラム種別
    ''' <summary>
    ''' These private constants are passed unchanged, in declared argument order, to both HaspLogIn
    ''' and HaspLogOut.
    ''' </summary>
    Private Const pass1 As Integer = 4497                                       'パスワード
    Private Const pass2 As Integer = 2795                                       'パスワード
    Private Const SeedCode As Integer = 16220                                   'データセットコード
    Private Const RetValue1 As Integer = 33517                                  'データセットコード
    Private Const RetValue2 As Integer = 47607                                  'データセットコード
    Private Const RetValue3 As Integer = 51736                                  'データセットコード
    Private Const RetValue4 As Integer = 4100                                   'データセットコード
    ''' <summary>
    ''' Written only by GetNetMode: set to -1 first, then to the numeric second line of AECPRO.KEY
    ''' when that file exists.
    ''' </summary>
    Public NetMode As Integer
    Public SP_MODE As Integer                                                   'ハスプキーのモード
    ''' <summary>
    ''' Indices 0 to 35 each hold one character of the substitution string; digits select indices 0
    ''' to 9 and capitals A to Z select 10 to 35.
    ''' </summary>
    Public key_tbl(35) As String                                                'シリアルＩＤキーの文字対比表
    ''' <summary>
    ''' Cleared and rebuilt by both GetNetMode and funLogin, with one table character appended per
    ''' converted character of the key file's first line.
    ''' </summary>
    Public Srial_No As String                                                   'シリアルＩＤ

    '***************************************************************************************************
    '*  機能        : ネットワークモードの取得
    '*  返り値      : なし
    '*  機能説明    : ネットワークモードの取得
    '*  備考        : 
    '***************************************************************************************************
    Public Sub GetNetMode()
        Dim wsha, wBunhu As String
        Dim i As Integer
        Dim kentmp(12), kentmp2(12) As String

        ' NetMode = -1：スタンドアロン、NetMode = 0：ネットワーク
        '----------------------------------------------------
        NetMode = -1
        '----------------------------------------------------

        'ハスプキーのシードコード設定（ネットワーク：0、スタンドアロン：1）
        Select Case 1
            Case 0
                SP_MODE = 1
            Case 1
                SP_MODE = -1
        End Select

        ' The relative path resolves against the current directory; if the file is absent, NetMode
        ' stays -1 and Srial_No keeps whatever value it had before.
        If My.Computer.FileSystem.FileExists("AECPRO.KEY") = True Then   '設定ファイルが存在
            Dim objFileReader As System.IO.StreamReader
            Dim objFileWriter As System.IO.StreamWriter

            'ファイルを開く
            objFileReader = My.Computer.FileSystem.OpenTextFileReader("AECPRO.KEY", System.Text.Encoding.GetEncoding("shift_jis"))
            Dim strLine As String = objFileReader.ReadLine() 'ファイル全部読み込み
            wsha = strLine

            strLine = objFileReader.ReadLine()   'ファイル全部読み込み（ネットワークモード）
            ' ReadLine returns Nothing past the end of the file, and VB's String comparison with
            ' Nothing is also true for an empty line, so both cases store "0".
            If strLine = Nothing Then
                wBunhu = 0
            Else
                wBunhu = Val(strLine)
            End If
            objFileReader.Close()

            'ファイルに書く
            objFileWriter = My.Computer.FileSystem.OpenTextFileWriter("AECPRO.KEY", False, System.Text.Encoding.GetEncoding("shift_jis"))
            objFileWriter.WriteLine(wsha)
            objFileWriter.WriteLine(wBunhu) 'ネットワーク分布
            objFileWriter.Close()

            ' Turns the normalised text back into the Integer NetMode, so "0" gives 0.
            NetMode = Str(wBunhu)
            '---- シリアルＩＤキーの文字対比表 -----
            For i = 0 To 35
                key_tbl(i) = Mid("0VECUDIY6T5GSNWFA7Z9281LXROHM34JPKBQ", i + 1, 1)
            Next

            '-----通信デバイスの選択 (プロテクト用変数)------------------'
            For i = 0 To 11
                kentmp(i) = ""
            Next
            Srial_No = ""

            For i = 0 To 11
                ' Mid is 1-based, hence i + 1; positions beyond the end of a shorter line yield
                ' empty strings.
                kentmp(i) = Mid(wsha, i + 1, 1)
            Next
            If wsha <> "" Then
                For i = 0 To 11
                    If Asc(kentmp(i)) >= &H30 And Asc(kentmp(i)) <= &H39 Then
                        ' Codes &H30 to &H39 ('0' to '9') map straight to indices 0 to 9, so '7'
                        ' (&H37) gives index 7.
                        kentmp2(i) = key_tbl(Asc(kentmp(i)) - &H30)
                    End If
                    If Asc(kentmp(i)) >= &H41 And Asc(kentmp(i)) <= &H5A Then
                        ' Subtracting &H37 maps 'A' (&H41) to 10 and 'Z' (&H5A) to 35, the last
                        ' table index; lowercase letters fall in neither range.
                        kentmp2(i) = key_tbl(Asc(kentmp(i)) - &H37)
                    End If
                    If i = 0 Then
                        Srial_No = kentmp2(i)
                    Else
                        Srial_No = Srial_No & kentmp2(i)
                    End If
                Next
            End If

        End If
    End Sub

    '***************************************************************************************************
    '*  機能        : ハスプのログインを行う
    '*  返り値      : ログイン結果
    '*  機能説明    : シリアルＩＤを確認してハスプにログインする
    '*  備考        : 
    '***************************************************************************************************
    Function funLogin() As Integer
        ' Set to -1 by the constant Select below, and it stays -1 unless the key file exists and
        ' the serial check passes.
        Dim wke As Integer
        Dim Wstr As String
        Dim kentmp(12), kentmp2(12) As String
        Dim i As Integer

        '---- シリアルＩＤキーの文字対比表 -----
        For i = 0 To 35
            key_tbl(i) = Mid("0VECUDIY6T5GSNWFA7Z9281LXROHM34JPKBQ", i + 1, 1)
        Next

        'ハスプキーのシードコード設定（ネットワーク：0、スタンドアロン：1）
        Select Case 1
            Case 0
                wke = 1
            Case 1
                wke = -1
        End Select

        For i = 0 To 11
            kentmp(i) = ""
        Next
        Srial_No = ""
        If My.Computer.FileSystem.FileExists("AECPRO.KEY") = True Then   '設定ファイルが存在
            Dim objFileReader As System.IO.StreamReader
            objFileReader = My.Computer.FileSystem.OpenTextFileReader("AECPRO.KEY", System.Text.Encoding.GetEncoding("shift_jis"))
            Dim strLine As String = objFileReader.ReadLine() 'ファイル全部読み込み
            ' Only the first line is read, and unlike GetNetMode this function leaves the file
            ' unchanged.
            objFileReader.Close()
            Wstr = strLine

            For i = 0 To 11
                kentmp(i) = Mid(Wstr, i + 1, 1)
            Next
            ' The same conversion as in GetNetMode is repeated, with key_tbl rebuilt above, so
            ' this login does not rely on GetNetMode having run.
            For i = 0 To 11
                If Asc(kentmp(i)) >= &H30 And Asc(kentmp(i)) <= &H39 Then
                    kentmp2(i) = key_tbl(Asc(kentmp(i)) - &H30)
                End If
                If Asc(kentmp(i)) >= &H41 And Asc(kentmp(i)) <= &H5A Then
                    kentmp2(i) = key_tbl(Asc(kentmp(i)) - &H37)
                End If
                If i = 0 Then
                    Srial_No = kentmp2(i)
                Else
                    Srial_No = Srial_No & kentmp2(i)
                End If
            Next

            ' HaspLogIn is reached only when funChkSrial returns something other than False for
            ' the converted serial.
            If basSrialChk.funChkSrial(Srial_No) <> False Then
                wke = HaspLogIn(SeedCode, ProgramNum, pass1, pass2, RetValue1, RetValue2, RetValue3, RetValue4)
            End If
        End If

        ' Returns -1 when the file is missing or the check fails, and otherwise whatever HaspLogIn
        ' returned.
        funLogin = wke
    End Function

    '***************************************************************************************************
    '*  機能        : ハスプのログアウトを行う
    '*  返り値      : なし
    '*  機能説明    : Haspプロテクトライブラリを使用してソフトのプロテクト解除を行う。
    '*                プロテクトチェックはプロジェクトのログインボタンにて行う。（Main画面）
    '*                        0:プロジェクト毎のログアウト 1：複数のプロジェクトのログアウト
    '*  備考        : 
    '***************************************************************************************************
    Function funLogout() As Integer
        Dim wke As Integer
        'ハスプキーのシードコード設定（ネットワーク：0、スタンドアロン：1）
        Select Case 1
            Case 0
                wke = 1
            Case 1
                wke = -1
        End Select

        ' The -1 from the Select is overwritten by the DLL's return value; LoginMode is the shared
        ' SP_MODE, which is 0 unless GetNetMode has set it to -1.
        wke = HaspLogOut(SeedCode, ProgramNum, pass1, pass2, RetValue1, RetValue2, RetValue3, RetValue4, SP_MODE)

        funLogout = wke
    End Function

End Module
