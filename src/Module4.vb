''' <summary>
''' Each coefficient array is declared with bound 2, giving three elements. cls_bbkeisu fills at
''' most elements 0 and 1, so element 2 stays 0 unless set elsewhere.
''' </summary>
Module Module4
    '入力定数
    Public bb_blk(20) As bks_block
    ''' <summary>
    ''' cls_bbkeisu assigns nothing to bb_blk (21 elements, bound 20), bb_cdm or bb_etc, so every
    ''' field of these reads 0.0 unless code outside this module sets it.
    ''' </summary>
    Public bb_cdm(2) As bks_cdm
    Public bb_etc(2) As bks_etc
    Public bb_katu1(2) As bks_katu
    Public bb_katu2(2) As bks_katu
    Public bb_tento(2) As bks_ten
    Public bb_siji(2) As bks_sj
    Public bb_siji2(2) As bks_sj2
    Public bb_siji3(2) As bks_sj3
    Public bb_tansi(2) As bks_tns
    Public bb_send1(2) As bks_sn1
    Public bb_send2(2) As bks_sn2
    Public bb_nuke(2) As bks_nuke
    Public bb_nork(2) As bks_ork
    '主杭
    Public bb_kkatu(2) As bks_katu
    ''' <summary>
    ''' Each bb_k array uses the same structure type as its counterpart above. bb_ksiji is the
    ''' exception: it uses bks_sj2 like bb_siji2, not bks_sj like bb_siji.
    ''' </summary>
    Public bb_ktento(2) As bks_ten
    Public bb_ksiji(2) As bks_sj2
    Public bb_ktansi(2) As bks_tns
    Public bb_ksend(2) As bks_sn1

    Structure bks_block
        Dim eizoku As Double
        Dim hendou As Double
    End Structure
    Structure bks_cdm
        Dim cdm1 As Double
        Dim cdm2 As Double
    End Structure
    Structure bks_etc
        Dim jsk As Double
        Dim etch As Double
        Dim etcv As Double
        Dim Pw As Double
        Dim Pdw As Double
        Dim ri As Double
        Dim quc As Double
    End Structure
    ''' <summary>
    ''' bks_katu, bks_nuke, bks_ork, bks_sn1, bks_sn2, bks_ten and bks_tns have identical S, r and M
    ''' Double fields. Because they are distinct types, a value of one cannot be assigned to a
    ''' variable of another without copying field by field.
    ''' </summary>
    Structure bks_katu
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    Structure bks_nuke
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    Structure bks_ork
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    ''' <summary>
    ''' cls_bbkeisu sets suna and nendo only for bb_siji(0), so bb_siji(1) and bb_siji(2) both stay
    ''' 0.0.
    ''' </summary>
    Structure bks_sj
        Dim suna As Double
        Dim nendo As Double
    End Structure
    ''' <summary>
    ''' The S, r and M triple here gains a fourth field, b. bks_sj3 below keeps b but has no M.
    ''' </summary>
    Structure bks_sj2
        Dim S As Double
        Dim r As Double
        Dim M As Double
        Dim b As Double
    End Structure
    Structure bks_sj3
        Dim S As Double
        Dim r As Double
        Dim b As Double
    End Structure
    Structure bks_sn1
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    Structure bks_sn2
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    ''' <summary>
    ''' Structures are value types, so each array element exists from declaration with all fields at
    ''' 0.0. Reading any entry before cls_bbkeisu runs gives zeros, not an error.
    ''' </summary>
    Structure bks_ten
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure
    Structure bks_tns
        Dim S As Double
        Dim r As Double
        Dim M As Double
    End Structure

    ''' <summary>
    ''' Every assignment is a plain overwrite with no condition. Calling this again restores these
    ''' defaults and discards any edits to the listed fields.
    ''' </summary>
    Public Sub cls_bbkeisu()
        '中掘・ｽｸﾘｭｰ
        'RC杭・中掘
        bb_katu1(0).r = 0.9
        ' Throughout this routine, element 0 carries the varying factor and element 1 is mostly
        ' 1.0. For example, bb_katu1 has r of 0.9 at index 0 and 1.0 at index 1. Exceptions with
        ' element 1 above 1.0 include bb_tento(1).M at 1.1, bb_siji2(1).b at 1.5 and bb_tansi(1).M
        ' at 1.5.
        bb_katu1(1).r = 1.0#
        bb_katu1(0).S = 1.09
        bb_katu1(1).S = 1.0#
        bb_katu1(0).M = 1.0#
        bb_katu1(1).M = 1.0#
        'ｽｸﾘｭｰ杭
        bb_katu2(0).r = 0.91
        bb_katu2(1).r = 1.0#
        bb_katu2(0).S = 1.1
        bb_katu2(1).S = 1.0#
        bb_katu2(0).M = 1.0#
        bb_katu2(1).M = 1.0#
        '主杭
        bb_kkatu(0).r = 1.0#
        bb_kkatu(1).r = 1.0#
        ' The integer literal 1 converts to 1.0 in a Double, the same value as the other entries.
        bb_kkatu(0).S = 1
        bb_kkatu(1).S = 1.0#
        bb_kkatu(0).M = 1.2
        bb_kkatu(1).M = 1.0#
        'ﾃﾝｺ
        'RC杭・中掘
        bb_tento(0).r = 0.97
        bb_tento(1).r = 1.0#
        bb_tento(0).S = 1.18
        bb_tento(1).S = 1.0#
        bb_tento(0).M = 1.0#
        bb_tento(1).M = 1.1
        '主杭
        bb_ktento(0).r = 1.0#
        bb_ktento(1).r = 1.0#
        bb_ktento(0).S = 1.0#
        bb_ktento(1).S = 1.0#
        bb_ktento(0).M = 1.2
        bb_ktento(1).M = 1.1
        'ｼﾞｬｲﾛ
        '先端拡大翼(1:大口径ｹｰｼﾝ掘削杭 RC2種)
        bb_siji(0).suna = 2.5
        ' Only index 0 of bb_siji is written, and it receives suna and nendo instead of the S, r
        ' and M fields used elsewhere.
        bb_siji(0).nendo = 1.5
        'RC杭・自沈
        bb_siji2(0).r = 0.49
        bb_siji2(1).r = 1.0#
        bb_siji2(0).S = 1.15
        bb_siji2(1).S = 1.0#
        bb_siji2(0).M = 1.0#
        bb_siji2(1).M = 1.0#
        bb_siji2(0).b = 1.0#
        bb_siji2(1).b = 1.5
        '主杭
        bb_ksiji(0).r = 1.0#
        bb_ksiji(1).r = 1.0#
        bb_ksiji(0).S = 1.0#
        bb_ksiji(1).S = 1.0#
        bb_ksiji(0).M = 1.0#
        bb_ksiji(1).M = 1.0#
        bb_ksiji(0).b = 2.5
        bb_ksiji(1).b = 1.5
        'RC杭・ｼﾞｪｯﾄ併用式
        bb_siji3(0).r = 1.0#
        bb_siji3(1).r = 1.0#
        bb_siji3(0).S = 1.0#
        bb_siji3(1).S = 1.0#
        bb_siji3(0).b = 1.5
        bb_siji3(1).b = 1.5
        ']ﾀﾝｼ
        'RC杭・中掘
        bb_tansi(0).r = 0.72
        bb_tansi(1).r = 1.0#
        bb_tansi(0).S = 1.33
        bb_tansi(1).S = 1.0#
        bb_tansi(0).M = 1.0#
        bb_tansi(1).M = 1.5
        '主杭
        bb_ktansi(0).r = 1.0#
        bb_ktansi(1).r = 1.0#
        bb_ktansi(0).S = 1.0#
        bb_ktansi(1).S = 1.0#
        ' At 1.85, bb_ktansi(0).M is the largest value assigned in this routine.
        bb_ktansi(0).M = 1.85
        bb_ktansi(1).M = 1.5
        ']センドイン
        'SC杭
        bb_send1(0).r = 1.0#
        bb_send1(1).r = 1.0#
        bb_send1(0).S = 1.0#
        bb_send1(1).S = 1.0#
        bb_send1(0).M = 1.8
        bb_send1(1).M = 1.5
        ' bb_send2 receives the same six values as bb_send1 and bb_ksend: r and S are 1.0, and M
        ' is 1.8 at index 0 and 1.5 at index 1. They remain separate arrays of separate types.
        bb_send2(0).r = 1.0#
        bb_send2(1).r = 1.0#
        bb_send2(0).S = 1.0#
        bb_send2(1).S = 1.0#
        bb_send2(0).M = 1.8
        bb_send2(1).M = 1.5
        'SC杭 主杭
        bb_ksend(0).r = 1.0#
        bb_ksend(1).r = 1.0#
        bb_ksend(0).S = 1.0#
        bb_ksend(1).S = 1.0#
        bb_ksend(0).M = 1.8
        bb_ksend(1).M = 1.5
        '新ヌケ
        'SC・PC杭
        bb_nuke(0).r = 0.81
        bb_nuke(1).r = 1.0#
        bb_nuke(0).S = 1.04
        bb_nuke(1).S = 1.0#
        bb_nuke(0).M = 1.0#
        bb_nuke(1).M = 1.0#
        'Ｋｴー部工法
        bb_nork(0).r = 1.0#
        bb_nork(1).r = 1.0#
        bb_nork(0).S = 1.0#
        bb_nork(1).S = 1.0#
        bb_nork(0).M = 1.0#
        bb_nork(1).M = 1.0#


    End Sub

End Module
