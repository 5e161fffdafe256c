''' <summary>
''' Loads a design case from a Shift-JIS text file with extension .TJ3, plus a companion .SIN result
''' file with the same base name, into module-level records. OpenDataFile_TJ3 resets the m-prefixed
''' records and reads the general section purely by position. It then passes the one open
''' StreamReader to OpenDataFile_TJ3_BLK, OpenDataFile_TJ3_KNT and OpenDataFile_TJ3_GAI in turn, and
''' each of these starts exactly where the previous one stopped. KL_SW3 is fixed before GAI runs,
''' and it later decides which load groups, water levels and ground constants are copied into the
''' c-prefixed records. Nothing is found by content except one section marker, so adding or removing
''' a line anywhere in the format shifts every field read after it.
''' </summary>
Module Module5
    Public Sub OpenDataFile_TJ3(ByVal FileName As String)

        Dim m As Integer
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim Cstr_wk As String
        Dim Cstr_wk1() As String
        Dim Cstr_s As String
        Dim Fname As String

        ' Clears all records that parsing fills, so a file with fewer entries leaves no values
        ' behind from a file opened earlier; the 15 mken slots match the 0-to-14 loop in
        ' OpenDataFile_TJ3_KNT.
        minf.Init()
        mcnt.Init()
        mjsk.Init()
        For i = 0 To 14
            mken(i).Init()
            mken(i).Bd.Init()
        Next i

        Fname = FileName
        ' The caller passes the base name without an extension; the same base name gets ".SIN"
        ' later, so both files must sit side by side, for example case1.TJ3 and case1.SIN.
        Fname = FileName & ".TJ3"

        ' Until the reader exists, any failure, such as a missing file, goes to err_nof, which
        ' only shows a message because there is no stream to close yet.
        On Error GoTo err_nof

        ' Decoding as Shift-JIS is what lets the Japanese section marker searched for further down
        ' compare equal to the text in the file.
        Dim rd_str As System.IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(Fname, System.Text.Encoding.GetEncoding("shift_jis"))

        ' *** 全般 ***
        On Error GoTo ERR_READ
        ' From here any error goes to ERR_READ, including an index past the end of a Split array
        ' or a Nothing line at end of file. The first line is skipped, and the next two lines
        ' carry df and gm with spaces trimmed.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        minf.df = Trim(Cstr_wk)
        Cstr_wk = rd_str.ReadLine
        minf.gm = Trim(Cstr_wk)
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine

        ' Skips 25 and then 4 more lines; these counts must match the file layout exactly, because
        ' nothing here checks what the lines contain.
        For i = 0 To 24
            Cstr_wk = rd_str.ReadLine()
        Next i
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine()
        Next i
        ' The two lines fill the water levels out of order. The first line's two fields go to
        ' wtl(1) and wtl(2), the second line's to wtl(0) and wtl(3); so "3.5,1.2" then "0.0,2.0"
        ' gives wtl = {0.0, 3.5, 1.2, 2.0}.
        Cstr_wk = rd_str.ReadLine()
        Cstr_wk1 = Cstr_wk.Split(",")
        minf.wtl(1) = Val(Cstr_wk1(0))
        minf.wtl(2) = Val(Cstr_wk1(1))
        Cstr_wk = rd_str.ReadLine()
        Cstr_wk1 = Cstr_wk.Split(",")
        minf.wtl(0) = Val(Cstr_wk1(0))
        minf.wtl(3) = Val(Cstr_wk1(1))

        Cstr_wk = rd_str.ReadLine()
        Cstr_wk = rd_str.ReadLine()
        ' Four lines, each of which must have at least four comma fields or the Split index fails.
        ' Only the first two fields of the first two rows are kept: row 0 gives KntSw(0) and
        ' KntSw(1), row 1 gives KntSw(2) and KntSw(3).
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine()
            Cstr_wk1 = Cstr_wk.Split(",")
            For j = 0 To 3
                Cstr_s = Cstr_wk1(j)
                If i = 0 And j = 0 Then minf.KntSw(0) = Val(Cstr_s)
                If i = 0 And j = 1 Then minf.KntSw(1) = Val(Cstr_s)
                If i = 1 And j = 0 Then minf.KntSw(2) = Val(Cstr_s)
                If i = 1 And j = 1 Then minf.KntSw(3) = Val(Cstr_s)
                ' psw becomes 1 when the second field of any of the four rows is exactly the text
                ' "1"; this is a string comparison, so " 1" or "1.0" does not count.
                If j = 1 And Cstr_s = "1" Then minf.psw = 1
            Next j
        Next i
        Dim sw_cnt1 As Integer      '計算条件が許容応力度法の条件チェック用
        Dim sw_cnt2 As Integer      '計算条件が終局耐力（土木）の条件チェック用
        ' sw_cnt1 counts the row-0 switches that are on and sw_cnt2 the row-1 switches; only zero
        ' versus non-zero is used afterwards.
        sw_cnt1 = 0
        sw_cnt2 = 0
        If minf.KntSw(0) = 1 Then sw_cnt1 = sw_cnt1 + 1
        If minf.KntSw(1) = 1 Then sw_cnt1 = sw_cnt1 + 1
        If minf.KntSw(2) = 1 Then sw_cnt2 = sw_cnt2 + 1
        If minf.KntSw(3) = 1 Then sw_cnt2 = sw_cnt2 + 1
        ' KL_SW3 is built as a bit sum: 1 when any row-0 switch is 1, plus 2 when any row-1 switch
        ' is 1. For KntSw = {1,0,0,1} that gives 1 + 2 = 3, and with no switches on it stays 0.
        KL_SW3 = 0
        If sw_cnt1 <> 0 Then KL_SW3 = KL_SW3 + 1                                'KL_SW3 =1→常時＋地震時
        If sw_cnt2 <> 0 Then KL_SW3 = KL_SW3 + 2                                'KL_SW3 =2→暴浪時
        ' When both families are on, the dialog is shown modally and its outcome is read back from
        ' minf.csw, which this routine does not assign itself.
        If KL_SW3 = 3 Then                                                      '+++ Parsonnel No.3 2017/01/11 +++
            Dim f1 As New WindowsApplication1.Dialog12
            f1.ShowDialog()
            f1.Dispose()
            KL_SW3 = minf.csw
        End If

        ' Thirteen lines are discarded, and the fourteenth gives JskCaseSw. JskCaseSw later picks
        ' which ground-constant columns are used when KL_SW3 is 2.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        minf.JskCaseSw = Val(Cstr_wk)

        ' Five ground-constant rows. Each row gives Xs and Xe, then sixteen values from field 2
        ' onward treated as a 4x4 grid, so a line needs at least 18 fields. Tracing m, only fields
        ' 2, 3, 6 and 7 are kept, as ww(i,0) to ww(i,3).
        For i = 0 To 4
            Cstr_wk = rd_str.ReadLine()
            Cstr_wk1 = Cstr_wk.Split(",")
            mjsk.Xs(i) = Val(Cstr_wk1(0))
            mjsk.Xe(i) = Val(Cstr_wk1(1))
            m = 2
            For j = 0 To 3
                For k = 0 To 3
                    Cstr_s = Val(Cstr_wk1(m))
                    m = m + 1
                    If j = 0 And k = 0 Then mjsk.ww(i, 0) = Cstr_s
                    If j = 0 And k = 1 Then mjsk.ww(i, 1) = Cstr_s
                    If j = 1 And k = 0 Then mjsk.ww(i, 2) = Cstr_s
                    If j = 1 And k = 1 Then mjsk.ww(i, 3) = Cstr_s
                Next k
            Next j
        Next i

        ' The sixth field of the third line, D_sw, selects the layout of a variable-length block
        ' that is read only to skip it; a D_sw other than 1 or 2 skips nothing more.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        Dim D_sw As Integer
        D_sw = Val(Cstr_wk1(5))
        Dim k1 As Integer, k2 As Integer
        Dim jj1 As Integer, jj2 As Integer, jj3 As Integer
        ' In layout 1, each entry is a header line, then a count line whose second field gives a
        ' number of groups; each group is a count line followed by that many lines.
        If D_sw = 1 Then
            For k1 = 0 To 3
                For k2 = 0 To 3
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    k1 = Val(Cstr_wk1(0))
                    k2 = Val(Cstr_wk1(1))
                    ' 個数(載荷可能荷重, 粘着力 ,内部摩擦角,(0:全,1:ｸﾗｽﾀ,2:静止時載荷重))
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    jj1 = Val(Cstr_wk1(0))
                    ' Subtracting one turns the count into an upper bound, so a count of 0 gives
                    ' an empty loop and reads nothing.
                    jj2 = Val(Cstr_wk1(1)) - 1
                    For i = 0 To jj2
                        ' データを取得する
                        Cstr_wk = rd_str.ReadLine
                        ' The same count-minus-one rule applies to the inner lines; a group whose
                        ' count line is 0 occupies only that one line.
                        jj3 = Val(Cstr_wk) - 1
                        For j = 0 To jj3
                            ' データを取得する
                            Cstr_wk = rd_str.ReadLine
                        Next j
                    Next i
                Next k2
            Next k1
        ElseIf D_sw = 2 Then
            ' In layout 2, each entry is a header line, then a count line whose second field is
            ' the number of plain lines that follow.
            For k1 = 0 To 3
                For k2 = 0 To 3
                    ' 入力データを取得する
                    Cstr_wk = rd_str.ReadLine
                    ' データを分割する
                    Cstr_wk1 = Cstr_wk.Split(",")
                    k1 = Val(Cstr_wk1(0))
                    k2 = Val(Cstr_wk1(1))
                    ' 地盤定数(載荷可能荷重, 粘着力 ,内部摩擦角)
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    jj1 = Val(Cstr_wk1(0))
                    jj2 = Val(Cstr_wk1(1)) - 1
                    For i = 0 To jj2
                        ' データを取得する
                        Cstr_wk = rd_str.ReadLine
                    Next i
                Next k2
            Next k1
        End If

        ' Of these two lines, only the first field of the second is used. It becomes dsw, which
        ' later decides whether cdst.Pdw and cdst.y survive.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        'dsw Val
        Cstr_wk1 = Cstr_wk.Split(",")
        minf.dsw = Val(Cstr_wk1(0))

        ' The fifth field of the third line gives how many lines to skip next; then fixed groups
        ' of 12, 16 and 6 lines follow, none of which is kept.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        Dim tmp_v As Integer
        ' As elsewhere, a count of 0 makes tmp_v -1, so the skip loop does not run.
        tmp_v = Val(Cstr_wk1(4)) - 1

        For i = 0 To tmp_v
            Cstr_wk = rd_str.ReadLine
        Next i
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine
        Next
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine
        Next
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine
        Next
        For i = 0 To 3
            Cstr_wk = rd_str.ReadLine
        Next i

        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine

        ' BLK, KNT, the marker scan and GAI must run in this order. After KNT, lines are discarded
        ' up to and including one that equals "#他外力" exactly; if the file has no such line,
        ' ReadLine returns Nothing at end of file and the Equals call raises an error handled at
        ' ERR_READ.
        Call OpenDataFile_TJ3_BLK(rd_str)
        '*** 控え寸法 ***
        Call OpenDataFile_TJ3_KNT(rd_str)

20:     Cstr_wk = rd_str.ReadLine()
        '＿＿地震時外力

        If Not Cstr_wk.Equals("#他外力") Then GoTo 20

        '*** 外力 ***
        Call OpenDataFile_TJ3_GAI(rd_str)

        ' Reached only after GAI returns; closing here frees the variable for reuse on the .SIN
        ' file.
        rd_str.Close()

        Dim IJ As Integer
        ' blk_point is called for slots 0 to 19, the same 20 slots that OpenDataFile_TJ3_BLK walks
        ' through.
        For IJ = 0 To 19
            Call blk_point(IJ)
        Next

        '** 出力データファイル オープン ***
        Fname = ""
        Fname = FileName & ".SIN"

        ' From here errors go to ERR_NS; if the open fails, rd_str still refers to the .TJ3 reader
        ' that was already closed.
        On Error GoTo ERR_NS

        rd_str = My.Computer.FileSystem.OpenTextFileReader(Fname, System.Text.Encoding.GetEncoding("shift_jis"))

        ' Each .SIN line needs eight comma fields: x, y, haba, bunsan, hanryoku and m_tani for one
        ' csin entry, then Pdw and y for cdst. Because the second line overwrites cdst, only its
        ' last two fields remain.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        csin(0).x = Val(Cstr_wk1(0))
        csin(0).y = Val(Cstr_wk1(1))
        csin(0).haba = Val(Cstr_wk1(2))
        csin(0).bunsan = Val(Cstr_wk1(3))
        csin(0).hanryoku = Val(Cstr_wk1(4))
        csin(0).m_tani = Val(Cstr_wk1(5))
        cdst.Pdw = Val(Cstr_wk1(6))
        cdst.y = Val(Cstr_wk1(7))

        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        csin(1).x = Val(Cstr_wk1(0))
        csin(1).y = Val(Cstr_wk1(1))
        csin(1).haba = Val(Cstr_wk1(2))
        csin(1).bunsan = Val(Cstr_wk1(3))
        csin(1).hanryoku = Val(Cstr_wk1(4))
        csin(1).m_tani = Val(Cstr_wk1(5))
        cdst.Pdw = Val(Cstr_wk1(6))
        cdst.y = Val(Cstr_wk1(7))

        ' For KL_SW3 = 2 a second pair of lines replaces everything read from the first pair, so
        ' the third and fourth lines are the ones used; for any other value only two lines are
        ' read.
        If KL_SW3 = 2 Then
            Cstr_wk = rd_str.ReadLine
            Cstr_wk1 = Cstr_wk.Split(",")
            csin(0).x = Val(Cstr_wk1(0))
            csin(0).y = Val(Cstr_wk1(1))
            csin(0).haba = Val(Cstr_wk1(2))
            csin(0).bunsan = Val(Cstr_wk1(3))
            csin(0).hanryoku = Val(Cstr_wk1(4))
            csin(0).m_tani = Val(Cstr_wk1(5))
            cdst.Pdw = Val(Cstr_wk1(6))
            cdst.y = Val(Cstr_wk1(7))

            Cstr_wk = rd_str.ReadLine
            Cstr_wk1 = Cstr_wk.Split(",")
            csin(1).x = Val(Cstr_wk1(0))
            csin(1).y = Val(Cstr_wk1(1))
            csin(1).haba = Val(Cstr_wk1(2))
            csin(1).bunsan = Val(Cstr_wk1(3))
            csin(1).hanryoku = Val(Cstr_wk1(4))
            csin(1).m_tani = Val(Cstr_wk1(5))
            cdst.Pdw = Val(Cstr_wk1(6))
            cdst.y = Val(Cstr_wk1(7))
        End If
        rd_str.Close()

        ' Turns cdst.y into a value offset by csin(1).y; for example, csin(1).y = -5.0 and cdst.y
        ' = 2.0 give -3.0. It must come after the last .SIN line is read.
        cdst.y = csin(1).y + cdst.y             '' +++ 2017/08/02

        ' For any dsw other than 1, both values are zeroed, which also undoes the offset just
        ' applied.
        If minf.dsw <> 1 Then
            cdst.Pdw = 0
            cdst.y = 0
        End If


        ' Case 1 copies three separate levels, and case 2 copies wtl(0) into all three. Any other
        ' KL_SW3, such as 0 or a dialog result outside 1 and 2, leaves cinf.wtl as it was, and
        ' wtl(3) is never copied here.
        Select Case KL_SW3
            Case 1
                cinf.wtl(0) = minf.wtl(0)
                cinf.wtl(1) = minf.wtl(1)
                cinf.wtl(2) = minf.wtl(2)
            Case 2
                cinf.wtl(0) = minf.wtl(0)
                cinf.wtl(1) = minf.wtl(0)
                cinf.wtl(2) = minf.wtl(0)
        End Select

        ' ks is 2 when psw was set while reading the switch rows, otherwise 0.
        If minf.psw = 1 Then
            cinf.ks = 2
        Else
            cinf.ks = 0
        End If
        ' Case 1 takes ww columns 0 and 1, which are fields 2 and 3 of the row. Case 2 takes
        ' columns 2 and 3 (fields 6 and 7) only when JskCaseSw is 1, otherwise columns 0 and 1 as
        ' in case 1. Any other KL_SW3 copies only Xs and Xe.
        For i = 0 To 4
            cjsk.Xs(i) = mjsk.Xs(i)
            cjsk.Xe(i) = mjsk.Xe(i)
            Select Case KL_SW3
                Case 1
                    cjsk.jy(i) = mjsk.ww(i, 0)                  '常時＋地震時
                    cjsk.ji(i) = mjsk.ww(i, 1)
                Case 2
                    If (minf.JskCaseSw = 1) Then
                        cjsk.jy(i) = mjsk.ww(i, 2)                  '土質定数（暴浪時）
                        cjsk.ji(i) = mjsk.ww(i, 3)                  '土質定数（暴浪時）
                    Else
                        cjsk.jy(i) = mjsk.ww(i, 0)                  '土質定数（非嵐時）
                        cjsk.ji(i) = mjsk.ww(i, 1)
                    End If
            End Select
        Next

        ' kr and kr2 both become jsw minus one, so a jsw of 1 gives 0.
        cjsk.kr = minf.jsw - 1
        cjsk.kr2 = cjsk.kr
        ' GAI always leaves the kept load groups in mga columns 0 and 1 whatever the case, so this
        ' copy needs no case test; only the first three items exist there.
        For i = 0 To 2          ' 地震時
            cgai(0).No(i).meisyou = mga(i, 0).Nm
            cgai(0).No(i).entyoku = mga(i, 0).v
            cgai(0).No(i).suihei = mga(i, 0).h
            cgai(0).No(i).xx = mga(i, 0).x
            cgai(0).No(i).yy = mga(i, 0).y
            cgai(1).No(i).meisyou = mga(i, 1).Nm
            cgai(1).No(i).entyoku = mga(i, 1).v
            cgai(1).No(i).suihei = mga(i, 1).h
            cgai(1).No(i).xx = mga(i, 1).x
            cgai(1).No(i).yy = mga(i, 1).y
        Next i
        ' These counts come straight from the file's group count lines and may exceed 3, although
        ' at most three items per group are stored.
        ccnt.gjy = mcnt.gai(0)
        ccnt.gji = mcnt.gai(1)
        ' The control record is picked by knt as a 1-based number, so knt must lie between 1 and
        ' 15; a 0 would index -1 and jump to the ERR_NS handler that is still active.
        cken.nk = mken(mcnt.knt - 1).nk
        cken.Cx = mken(mcnt.knt - 1).Cx
        cken.Cy = mken(mcnt.knt - 1).Cy
        cken.mk = mken(mcnt.knt - 1).mk
        cken.nt = mken(mcnt.knt - 1).nt
        ' Copies bl indexes 0 to 20 from the chosen record.
        For i = 0 To 20
            cken.bl(i) = mken(mcnt.knt - 1).bl(i)
        Next i

        ' Leaving here keeps a successful run from falling into the error handlers below.
        Exit Sub

' Only a failure to open the .TJ3 file arrives here, and nothing needs closing.
err_nof:
        MsgBox("条件ﾌｧｲﾙ(.TJ3)が読み込み出来ません。", MsgBoxStyle.Exclamation, "エラー")

        Exit Sub

' Any parse failure in this routine or in the three section readers it calls arrives here, and the
' open reader is closed before returning.
ERR_READ:
        MsgBox("条件ﾌｧｲﾙ(.TJ3)の読み込み途中でエラーが発生しました。", MsgBoxStyle.Exclamation, "エラー")
        rd_str.Close()

        Exit Sub

' Reached when the .SIN file is missing or malformed; the message tells the user to rerun the
' calculation in the gravity system.
ERR_NS:
        MsgBox("深層引き渡し用の計算結果ﾌｧｲﾙ(.SIN)が読み込み出来ません。重力式システムで再計算を行って下さい", MsgBoxStyle.Exclamation, "エラー")
        rd_str.Close()

    End Sub
    ''' <summary>
    ''' Reads the block section into cbdy.bl: 20 slots, each beginning with a type line Tp, followed
    ''' by fields whose layout depends on Tp, then a list of Sh_Blk entries. Tp 0 and 1 fill the .b
    ''' part, 2 and 3 the .a part, 4 the .c part, 5 the .d part and 8 the .e part. j counts stored
    ''' blocks, separately from the slot counter i.
    ''' </summary>
    Public Sub OpenDataFile_TJ3_BLK(ByRef rd_str As System.IO.StreamReader)
        Dim Cstr_wk As String
        Dim Cstr_wk1() As String
        Dim tmp_int As Integer
        Dim Ca As String

        Dim shgian As Boolean
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer

        ' *** ブロック諸元 ***
        Cstr_wk = rd_str.ReadLine
        ' The first line of the section is skipped and the second gives ccnt.blk.
        Cstr_wk = rd_str.ReadLine       ' def

        ccnt.blk = Val(Cstr_wk)
        ' Slots with Tp = -1 do not advance j, so the next slot overwrites the same record. For
        ' types 0, -1, 2 the blocks land at j = 0, 1 and 1, and bl(1) ends as type 2.
        j = 0

        For i = 0 To 19
            Cstr_wk = rd_str.ReadLine
            ' Tp is always stored through the .a part, and it decides which part receives the
            ' rest. A type outside 0 to 5 and 8 reads no further lines but still advances j.
            cbdy.bl(j).a.Tp = Val(Cstr_wk)
            ' Rectangle layout: name, six weights, six geometry values, lla and llb, an ID line,
            ' vl and nt, then Np, followed by Np point lines.
            If cbdy.bl(j).a.Tp = 0 Then               '矩形
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).b.Nm = Trim(Cstr_wk)
                ' The helper reads one line and fills the first six values.
                Call OpenDataFile_sub_dblA(cbdy.bl(j).b.wt, 6, rd_str)      ' --- ※
                Cstr_wk = rd_str.ReadLine                                   ' Gx, Gy, bx, by, cx, cy
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).b.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).b.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).b.by = Val(Cstr_wk1(3))
                cbdy.bl(j).b.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).b.Cy = Val(Cstr_wk1(5))

                Cstr_wk = rd_str.ReadLine                                   ' lla, llb
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.lla = Val(Cstr_wk1(0))
                cbdy.bl(j).b.llb = Val(Cstr_wk1(1))
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                ' Blk_Name(j) finishes as the slot position j, but the ID line still needs at
                ' least two fields because its second field is indexed first.
                Blk_Name(j) = Val(Cstr_wk1(1))      '  +++ 2017/01/28
                Blk_Name(j) = j                     '   +++ 2017/01/05
                Cstr_wk = rd_str.ReadLine                                   ' vv nt（9127）
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.vl = Val(Cstr_wk1(0))
                cbdy.bl(j).b.nt = Val(Cstr_wk1(1))
                Cstr_wk = rd_str.ReadLine                                   ' Np 
                tmp_int = Val(Cstr_wk)
                cbdy.bl(j).b.Np = tmp_int
                ' With Np = 0 no point lines are read.
                For k = 0 To cbdy.bl(j).b.Np - 1
                    Cstr_wk = rd_str.ReadLine                               ' px, py
                    Cstr_wk1 = Cstr_wk.Split(",")
                    cbdy.bl(j).b.x(k) = Val(Cstr_wk1(0))
                    cbdy.bl(j).b.y(k) = Val(Cstr_wk1(1))
                Next k

            ElseIf cbdy.bl(j).a.Tp = 1 Then           'たてこみ(九州変形)
                ' Same layout as type 0, except that exactly one point line follows Np whatever
                ' its value.
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).b.Nm = Trim(Cstr_wk)
                Call OpenDataFile_sub_dblA(cbdy.bl(j).b.wt, 6, rd_str)      ' --- ※
                Cstr_wk = rd_str.ReadLine                                   ' Gx, Gy, bx, by, cx, cy
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).b.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).b.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).b.by = Val(Cstr_wk1(3))
                cbdy.bl(j).b.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).b.Cy = Val(Cstr_wk1(5))
                Cstr_wk = rd_str.ReadLine                                   ' lla, llb
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.lla = Val(Cstr_wk1(0))
                cbdy.bl(j).b.llb = Val(Cstr_wk1(1))
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                Blk_Name(j) = Val(Cstr_wk1(1))      '  +++ 2017/01/28
                Blk_Name(j) = j                     '   +++ 2017/01/05
                Cstr_wk = rd_str.ReadLine                                   ' vv nt（9127）
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.vl = Val(Cstr_wk1(0))
                cbdy.bl(j).b.nt = Val(Cstr_wk1(1))

                Cstr_wk = rd_str.ReadLine                                   ' Np 
                tmp_int = Val(Cstr_wk)
                cbdy.bl(j).b.Np = tmp_int

                Cstr_wk = rd_str.ReadLine                                   ' px, py
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).b.x(0) = Val(Cstr_wk1(0))
                cbdy.bl(j).b.y(0) = Val(Cstr_wk1(1))

            ElseIf cbdy.bl(j).a.Tp = 2 Or cbdy.bl(j).a.Tp = 3 Then        '鋼製ｹｰｿﾝ
                ' Types 2 and 3 fill the .a part: name, Swa, weights, geometry, an ID line, four
                ' 4-value lines (h, b, l, S), nb and nl, and two 8-value lines. A counted list
                ' follows, then 15 fixed lines.
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).a.Nm = Trim(Cstr_wk)

                ' スリット

                Cstr_wk = rd_str.ReadLine
                cbdy.bl(j).a.Swa = Val(Cstr_wk)                          '%% 全面スリット判定用に変更

                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.wt, 6, rd_str)      ' --- ※
                Cstr_wk = rd_str.ReadLine                                   ' Gx, Gy, bx, by, cx, cy
                Cstr_wk1 = Cstr_wk.Split(",")

                cbdy.bl(j).a.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).a.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).a.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).a.by = Val(Cstr_wk1(3))
                cbdy.bl(j).a.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).a.Cy = Val(Cstr_wk1(5))
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                Blk_Name(j) = Val(Cstr_wk1(1))                              'adds 2017/01/28
                Blk_Name(j) = j                                             ' +++ 2017/01/05
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.h, 4, rd_str)       ' --- ※
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.b, 4, rd_str)       ' --- ※
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.l, 4, rd_str)       ' --- ※
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.S, 4, rd_str)       ' --- ※
                Cstr_wk = rd_str.ReadLine                                   ' nb nl
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).a.nb = Val(Cstr_wk1(0))
                cbdy.bl(j).a.nl = Val(Cstr_wk1(1))
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.bs, 8, rd_str)      ' --- ※
                Call OpenDataFile_sub_dblA(cbdy.bl(j).a.ls, 8, rd_str)      ' --- ※

                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk = rd_str.ReadLine                                   ' text
                tmp_int = Val(Cstr_wk)
                cbdy.bl(j).a.nnp = tmp_int
                ' Each of the nnp entries takes three lines: an untrimmed name, Nst from the first
                ' field, and a line whose first three fields are kept.
                For k = 0 To cbdy.bl(j).a.nnp - 1
                    Cstr_wk = rd_str.ReadLine
                    cbdy.bl(j).a.Nnm(k) = Cstr_wk
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    cbdy.bl(j).a.Nst(k) = Val(Cstr_wk1(0))
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    cbdy.bl(j).a.ng3(k) = Val(Cstr_wk1(0))
                    cbdy.bl(j).a.ng1(k) = Val(Cstr_wk1(1))
                    cbdy.bl(j).a.ng2(k) = Val(Cstr_wk1(2))
                    ' This line must have at least five fields, or indexing field 4 raises an
                    ' error.
                    Ca = Val(Cstr_wk1(3))
                    Ca = Val(Cstr_wk1(4))
                Next k

                ' The fifteen lines that end this layout are consumed only to keep the position
                ' right.
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' ' name 鋼くいのありうり位置
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text
                Cstr_wk = rd_str.ReadLine                                   ' text

            ElseIf cbdy.bl(j).a.Tp = 4 Then                                 'ケーソン上の中詰土
                ' Type 4 fills the .c part: name, weights, geometry, ww and vl, then Bb, Hh, ll
                ' and kb, then an ID line.
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).c.Nm = Trim(Cstr_wk)
                Call OpenDataFile_sub_dblA(cbdy.bl(j).c.wt, 6, rd_str)      ' --- ※（裏込め土の数）

                Cstr_wk = rd_str.ReadLine                                   ' Gx, Gy, bx, by, cx, cy
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).c.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).c.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).c.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).c.by = Val(Cstr_wk1(3))
                cbdy.bl(j).c.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).c.Cy = Val(Cstr_wk1(5))

                Cstr_wk = rd_str.ReadLine                                   ' ww, vl(9127)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).c.ww = Val(Cstr_wk1(0))
                cbdy.bl(j).c.vl = Val(Cstr_wk1(1))

                Cstr_wk = rd_str.ReadLine                                   ' Bb, Hh, ll, kb(9132)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).c.Bb = Val(Cstr_wk1(0))
                cbdy.bl(j).c.Hh = Val(Cstr_wk1(1))
                cbdy.bl(j).c.ll = Val(Cstr_wk1(2))
                cbdy.bl(j).c.kb = Val(Cstr_wk1(3))

                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                Blk_Name(j) = Val(Cstr_wk1(1))'adds 2017/01/28
                Blk_Name(j) = j                     '   +++ 2017/01/05

            ElseIf cbdy.bl(j).a.Tp = 5 Then                               '捨石マウンド
                ' Type 5 fills the .d part: name, Swa, weights, geometry, an ID line, nf, four
                ' 4-value lines, two 8-value lines, then a counted list.
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).d.Nm = Trim(Cstr_wk)
                Cstr_wk = rd_str.ReadLine                                   ' No.1（8236）
                cbdy.bl(j).d.Swa = Val(Cstr_wk)                          '%% 全面スリット判定用に変更
                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.wt, 6, rd_str)      ' --- ※

                Cstr_wk = rd_str.ReadLine                                   ' gx gy(9138)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).d.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).d.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).d.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).d.by = Val(Cstr_wk1(3))
                cbdy.bl(j).d.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).d.Cy = Val(Cstr_wk1(5))

                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                Blk_Name(j) = Val(Cstr_wk1(1))      '  +++ 2017/01/28
                Blk_Name(j) = j                     '   +++ 2017/01/05

                Cstr_wk = rd_str.ReadLine                                   ' nf
                cbdy.bl(j).d.nf = Val(Cstr_wk)

                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.h, 4, rd_str)       ' --- ※（９１２７） 
                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.b, 4, rd_str)       ' --- ※（９１２７）
                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.l, 4, rd_str)       ' --- ※（９１２７） 底版勾配

                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.S, 4, rd_str)       ' --- ※（9128）
                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.bs, 8, rd_str)      ' --- ※
                Call OpenDataFile_sub_dblA(cbdy.bl(j).d.ls, 8, rd_str)      ' --- ※
                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                tmp_int = Val(Cstr_wk)
                cbdy.bl(j).d.nnp = tmp_int

                ' Unlike types 2 and 3, each entry here is only two lines: a trimmed name, then
                ' one line holding Nst, ng3, ng1 and ng2 in fields 0 to 3, with a fifth field
                ' required.
                For k = 0 To cbdy.bl(j).d.nnp - 1
                    Cstr_wk = rd_str.ReadLine
                    cbdy.bl(j).d.Nnm(k) = Trim(Cstr_wk)

                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk1 = Cstr_wk.Split(",")
                    cbdy.bl(j).d.Nst(k) = Val(Cstr_wk1(0))
                    cbdy.bl(j).d.ng3(k) = Val(Cstr_wk1(1))
                    cbdy.bl(j).d.ng1(k) = Val(Cstr_wk1(2))
                    cbdy.bl(j).d.ng2(k) = Val(Cstr_wk1(3))
                    Ca = Val(Cstr_wk1(4))
                Next k

            ElseIf cbdy.bl(j).a.Tp = 8 Then
                ' Type 8 fills the .e part with the same layout as type 4, plus a final line
                ' giving RLSw and ShbNo.
                Cstr_wk = rd_str.ReadLine                                   ' name
                cbdy.bl(j).e.Nm = Trim(Cstr_wk)
                Call OpenDataFile_sub_dblA(cbdy.bl(j).e.wt, 6, rd_str)      ' --- ※

                Cstr_wk = rd_str.ReadLine                                   ' Gx, Gy, bx, by, cx, cy
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).e.Gx = Val(Cstr_wk1(0))
                cbdy.bl(j).e.Gy = Val(Cstr_wk1(1))
                cbdy.bl(j).e.bx = Val(Cstr_wk1(2))
                cbdy.bl(j).e.by = Val(Cstr_wk1(3))
                cbdy.bl(j).e.Cx = Val(Cstr_wk1(4))
                cbdy.bl(j).e.Cy = Val(Cstr_wk1(5))

                Cstr_wk = rd_str.ReadLine                                   ' ww, vl(9127)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).e.ww = Val(Cstr_wk1(0))
                cbdy.bl(j).e.vl = Val(Cstr_wk1(1))

                Cstr_wk = rd_str.ReadLine                                   ' Bb, Hh, ll, kb(9132)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).e.Bb = Val(Cstr_wk1(0))
                cbdy.bl(j).e.Hh = Val(Cstr_wk1(1))
                cbdy.bl(j).e.ll = Val(Cstr_wk1(2))
                cbdy.bl(j).e.kb = Val(Cstr_wk1(3))

                Cstr_wk = rd_str.ReadLine                                   ' No.1（9126）
                Cstr_wk1 = Cstr_wk.Split(",")
                Blk_Name(j) = Val(Cstr_wk1(1))'adds 2017/01/28
                Blk_Name(j) = j                     '   +++ 2017/01/05

                Cstr_wk = rd_str.ReadLine                                   ' (9130)
                Cstr_wk1 = Cstr_wk.Split(",")
                cbdy.bl(j).e.RLSw = Val(Cstr_wk1(0))
                cbdy.bl(j).e.ShbNo = Val(Cstr_wk1(1))

            End If

            If cbdy.bl(j).a.Tp <> -1 Then j = j + 1
        Next

        ' shgian collects whether any Sh_Blk entry has SGxSw = 1, so the warning below appears
        ' once at most.
        shgian = False

        Cstr_wk = rd_str.ReadLine                       ' No.1（9126）
        ' Each Sh_Blk entry reads a name, a raw text line, a seven-field line, Nh layer lines, Np
        ' point lines and nl segment lines; a count of 0 skips that part.
        N_Sh_Blk = Val(Cstr_wk)
        For i = 0 To N_Sh_Blk - 1

            Cstr_wk = rd_str.ReadLine                   '　直立消波ブロック名称
            Sh_Blk(i).Bn = Cstr_wk

            '----------------------------------------------------------------------------------TJ3対応追加
            Cstr_wk = rd_str.ReadLine                   '　 SGxsw、t
            ' Tp is stored as the raw line text, without Val.
            Sh_Blk(i).Tp = Cstr_wk

            '----------------------------------------------------------------------------------TJ3対応追加
            Cstr_wk = rd_str.ReadLine
            Cstr_wk1 = Cstr_wk.Split(",")
            Sh_Blk(i).Bb = Val(Cstr_wk1(0))         '　  ﾌﾞﾛｯｸ定数
            Sh_Blk(i).Hh = Val(Cstr_wk1(1))         '　  ﾌﾞﾛｯｸ設置高さ
            Sh_Blk(i).ll = Val(Cstr_wk1(2))         '　  ブロック間距離
            Sh_Blk(i).Vv = Val(Cstr_wk1(3))         '　  単位堆積体積
            Sh_Blk(i).Gx = Val(Cstr_wk1(4))         '　  ﾌﾞﾛｯｸの重心X
            Sh_Blk(i).Gy = Val(Cstr_wk1(5))         '　  ﾌﾞﾛｯｸの重心y
            Sh_Blk(i).SGxSw = Val(Cstr_wk1(6))      '　  重心Xの段毎設定

            Cstr_wk = rd_str.ReadLine                   ' Nh
            Sh_Blk(i).Nh = Val(Cstr_wk)
            '----------------------------------------------------------------------------------19パラ
            For j = 0 To Sh_Blk(i).Nh - 1
                Cstr_wk = rd_str.ReadLine
                Cstr_wk1 = Cstr_wk.Split(",")
                Sh_Blk(i).shh(j) = Val(Cstr_wk1(0))         ' 段毎の高さ
                Sh_Blk(i).sdv(j) = Val(Cstr_wk1(1))         ' 各段毎の単位堆積体積
                Sh_Blk(i).svv(j) = Val(Cstr_wk1(2))         ' 各段毎の上載荷重
                Sh_Blk(i).sgx(j) = Val(Cstr_wk1(3))         ' 各段毎の重心X '+++ Parsonnel No.3 2017/01/01
            Next j
            '----------------------------------------------------------------------------------19パラ

            Cstr_wk = rd_str.ReadLine                   ' Np 
            Sh_Blk(i).Np = Val(Cstr_wk)

            ' Points are stored from index 1 to Np, so index 0 of px and py is not written here.
            For j = 1 To Sh_Blk(i).Np
                Cstr_wk = rd_str.ReadLine
                Cstr_wk1 = Cstr_wk.Split(",")
                Sh_Blk(i).px(j) = Val(Cstr_wk1(0))      ' px
                Sh_Blk(i).py(j) = Val(Cstr_wk1(1))      ' py
            Next j

            Cstr_wk = rd_str.ReadLine                   ' nl
            Sh_Blk(i).nl = Val(Cstr_wk)

            ' Segments use the same 1-based indexing as the points; each line needs three fields.
            For j = 1 To Sh_Blk(i).nl
                Cstr_wk = rd_str.ReadLine
                Cstr_wk1 = Cstr_wk.Split(",")
                Sh_Blk(i).Ps(j) = Val(Cstr_wk1(0))
                Sh_Blk(i).pe(j) = Val(Cstr_wk1(1))
                Sh_Blk(i).pk(j) = Val(Cstr_wk1(2))
            Next j


            If Sh_Blk(i).SGxSw = 1 Then shgian = True     '(案件で決定)

        Next i

        ' One warning covers every entry flagged above.
        If shgian = True Then
            MsgBox("直立消波ブロック設定において『重心X：層毎に設定』を選択しております。" & vbCrLf & "深層システムでは現在未対応の為、各層で一定として計算します。", MsgBoxStyle.Exclamation)
        End If

    End Sub


    ''' <summary>
    ''' Reads one line, splits it on commas and stores Val of the first wkn fields in WkVal(0) to
    ''' WkVal(wkn - 1). Extra fields are ignored, and fewer fields than wkn raise an index error.
    ''' Text that is not numeric becomes 0, so "1.5,abc" gives 1.5 and 0.
    ''' </summary>
    Public Sub OpenDataFile_sub_dblA(ByRef WkVal() As Double, ByVal wkn As Integer, ByRef rd_str As System.IO.StreamReader)
        Dim i As Integer
        Dim Cstr_wk As String
        Dim Cstr_wk1() As String
        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        For i = 0 To wkn - 1
            WkVal(i) = Val(Cstr_wk1(i))
        Next i
    End Sub
    ''' <summary>
    ''' Same as OpenDataFile_sub_dblA, but the Double from Val is converted to Integer with VB
    ''' rounding, so "3.7" gives 4 and "2.5" gives 2.
    ''' </summary>
    Public Sub OpenDataFile_sub_intA(ByRef WkVal() As Integer, ByVal wkn As Integer, ByRef rd_str As System.IO.StreamReader)
        Dim i As Integer
        Dim Cstr_wk As String
        Dim Cstr_wk1() As String
        Cstr_wk = rd_str.ReadLine
        Cstr_wk1 = Cstr_wk.Split(",")
        For i = 0 To wkn - 1
            WkVal(i) = Val(Cstr_wk1(i))
        Next i
    End Sub

    ''' <summary>
    ''' Reads the control section into mcnt.knt and up to 15 mken records. A slot whose first line
    ''' nk is negative occupies only that one line. For any other slot, Nd sets both how many dx/dy
    ''' lines and how many soil lines follow.
    ''' </summary>
    Public Sub OpenDataFile_TJ3_KNT(ByRef rd_str As System.IO.StreamReader)
        Dim i As Integer
        Dim j As Integer
        Dim Cstr_wk As String
        Dim Cstr_wk1() As String

        ' The header line is skipped and the next line gives knt.
        Cstr_wk = rd_str.ReadLine                           '控え

        Cstr_wk = rd_str.ReadLine                           ' knt
        mcnt.knt = Val(Cstr_wk)

        For i = 0 To 14
            Cstr_wk = rd_str.ReadLine
            mken(i).nk = Val(Cstr_wk)

            If mken(i).nk >= 0 Then
                Cstr_wk = rd_str.ReadLine                   ' Cx,Cy,mk)
                Cstr_wk1 = Cstr_wk.Split(",")
                mken(i).Cx = Val(Cstr_wk1(0))
                mken(i).Cy = Val(Cstr_wk1(1))
                mken(i).mk = Val(Cstr_wk1(2))

                Cstr_wk = rd_str.ReadLine                   ' nt
                mken(i).nt = Val(Cstr_wk)
                ' Twenty integers from a single line fill bl(0) to bl(19).
                Call OpenDataFile_sub_intA(mken(i).bl, 20, rd_str)

                Cstr_wk = rd_str.ReadLine                   ' Nd
                mken(i).Nd = Val(Cstr_wk)

                For j = 0 To mken(i).Nd - 1
                    Cstr_wk = rd_str.ReadLine               ' dx, dy
                    Cstr_wk1 = Cstr_wk.Split(",")
                    mken(i).dx(j) = Val(Cstr_wk1(0))
                    mken(i).dy(j) = Val(Cstr_wk1(1))
                Next j

                ' --> 控え


                Cstr_wk = rd_str.ReadLine                 ' beta
                ' beta is a single value on its own line, between the dx/dy lines and the soil
                ' lines.
                mken(i).Bd.beta = Val(Cstr_wk)

                For j = 0 To mken(i).Nd - 1
                    Cstr_wk = rd_str.ReadLine             ' fai, dlt, gnm
                    Cstr_wk1 = Cstr_wk.Split(",")
                    mken(i).Bd.fai(j) = Val(Cstr_wk1(0))
                    ' Each soil line needs six fields: fai, two dlt values and three gnm values
                    ' for layer j.
                    mken(i).Bd.dlt(j, 0) = Val(Cstr_wk1(1))
                    mken(i).Bd.dlt(j, 1) = Val(Cstr_wk1(2))
                    mken(i).Bd.gnm(j, 0) = Val(Cstr_wk1(3))
                    mken(i).Bd.gnm(j, 1) = Val(Cstr_wk1(4))
                    mken(i).Bd.gnm(j, 2) = Val(Cstr_wk1(5))
                Next j

                ' One trailing line after each used slot is discarded.
                Cstr_wk = rd_str.ReadLine

            End If
        Next i
        ' Four fixed lines and then two blocks of knt lines are skipped, so knt governs both this
        ' skip and the record later picked in OpenDataFile_TJ3.
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        Cstr_wk = rd_str.ReadLine
        For i = 0 To mcnt.knt - 1
            Cstr_wk = rd_str.ReadLine
        Next i
        For i = 0 To mcnt.knt - 1
            Cstr_wk = rd_str.ReadLine
        Next i

    End Sub
    ''' <summary>
    ''' Reads 16 load groups and keeps at most three items from each of two of them. The two groups
    ''' are picked by KL_SW3: groups 0 and 1 when it is 1, otherwise groups 4 and 5.
    ''' </summary>
    Public Sub OpenDataFile_TJ3_GAI(ByRef rd_str As System.IO.StreamReader)
        Dim i As Integer
        Dim j As Integer
        Dim Cstr_wk1() As String

        Dim k_cnt As Integer
        Dim n_cnt As Integer

        Dim nn As Integer

        If KL_SW3 = 1 Then
            k_cnt = 0
            n_cnt = 1
        Else
            k_cnt = 4
            n_cnt = 5
        End If

        ' Counts and the 4x4 mga table are cleared first, so groups that are not kept leave empty
        ' names and zero loads.
        mcnt.gai(0) = 0
        mcnt.gai(1) = 0
        For j = 0 To 3
            For i = 0 To 3
                mga(i, j).Nm = ""
                mga(i, j).v = 0
                mga(i, j).h = 0
                mga(i, j).x = 0
                mga(i, j).y = 0
            Next i
        Next j

        For j = 0 To 15

            nn = Int(j / 4)
            i = j Mod 4
            ' Each group starts with a count line; every item is then three lines long, whether or
            ' not it is kept.
            nn = Val(rd_str.ReadLine)
            ' The full count is recorded even when it exceeds 3.
            If j = k_cnt Then mcnt.gai(0) = nn
            If j = n_cnt Then mcnt.gai(1) = nn
            For i = 0 To nn - 1
                ' Only the first three items of the two chosen groups are stored: a name line and
                ' a "v,h,x,y" line are kept, and a third line is discarded. All other items are
                ' skipped as three lines.
                If (j = k_cnt Or j = n_cnt) And i < 3 Then 'adds 2017/01/22
                    If KL_SW3 = 1 Then
                        mga(i, j).Nm = rd_str.ReadLine           ' name
                        Cstr_wk1 = rd_str.ReadLine.Split(",")
                        mga(i, j).v = Val(Cstr_wk1(0))
                        mga(i, j).h = Val(Cstr_wk1(1))
                        mga(i, j).x = Val(Cstr_wk1(2))
                        mga(i, j).y = Val(Cstr_wk1(3))
                    Else
                        ' Subtracting 4 moves groups 4 and 5 into columns 0 and 1, for example j =
                        ' 5 goes to column 1, which is where OpenDataFile_TJ3 reads them for every
                        ' case.
                        mga(i, j - 4).Nm = rd_str.ReadLine       ' name
                        Cstr_wk1 = rd_str.ReadLine.Split(",")
                        mga(i, j - 4).v = Val(Cstr_wk1(0))
                        mga(i, j - 4).h = Val(Cstr_wk1(1))
                        mga(i, j - 4).x = Val(Cstr_wk1(2))
                        mga(i, j - 4).y = Val(Cstr_wk1(3))
                    End If

                    Dim Cstr_wk As String
                    Cstr_wk = rd_str.ReadLine
                Else
                    Dim Cstr_wk As String
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk = rd_str.ReadLine
                    Cstr_wk = rd_str.ReadLine
                End If
            Next i
        Next j

    End Sub

End Module
