''' <summary>
''' Holds the program's shared input state as module-level globals: fixed sizes, version numbers,
''' value-type structures describing the inputs, and public instances of each. Most structures keep
''' arrays that stay Nothing until their Init method runs ReDim, so each instance, and each element
''' of an instance array, needs Init before its arrays are indexed. Every ReDim bound is the upper
''' index, so ReDim dt(3) gives four slots, 0 to 3. Because the structures are value types,
''' assigning one copies its scalar fields, but the copy still refers to the same arrays.
''' </summary>
Module Module3
    '入力定数
    Public Const M_KNT As Integer = 15 '計算点:ｸｰﾗﾝﾝ数の計算点数
    ''' <summary>
    ''' Unlike the constants, any code can set this field, and it reads 0 until assigned.
    ''' </summary>
    Public WHM_VER As Integer
    Public DATA_VER As Integer
    Public Const M_tpa As Integer = 4
    Public Const M_tpb As Integer = 4
    Public Const M_ptn As Integer = 16
    Public Const M_JSK As Integer = 5   'ｼﾞｬｯｷ配置数
    '入力=============================================================================
    'WHM:システム
    Structure chg_env
        Dim eb As String
        Dim ed As String
        Dim ks As Integer
        Dim Fn As Integer
    End Structure
    ''' <summary>
    ''' Mixes scalar switches with arrays of different sizes, and the arrays exist only after Init.
    ''' </summary>
    Structure chg_inf
        Dim df As String
        Dim dt() As Integer 'ﾊﾞｯｸﾎｰ:堀削深さ
        Dim tm() As Integer   'ﾊﾞｯｸﾎｰ:堀削時間
        Dim gm As String
        Dim ksw As Integer
        Dim psw As Integer
        Dim wtl() As Double
        Dim zsw As Integer
        Dim ssw As Integer
        Dim snd() As Double
        Dim hsw As Integer
        Dim jsw As Integer
        Dim wgm As Double
        Dim fsw As Integer
        Dim dsw As Integer
        Dim dHLvSw As Integer
        Dim dHLv As Double
        Dim csw As Integer
        Dim tnb As Double
        Dim tnbSw As Integer
        Dim mrdsw As Integer
        Dim KntSw() As Integer  'ｸｰﾗﾝﾝ
        Dim jsksw() As Integer
        Dim DtPaSw As Integer
        Dim TrialSw As Integer
        Dim TrialPitch As Double
        Dim JskCaseSw As Integer
        ''' <summary>
        ''' Allocates every array of this structure and replaces any earlier contents, so calling it
        ''' after data is loaded clears that data. For example, ReDim wtl(8) yields nine Doubles,
        ''' indices 0 to 8, all 0.
        ''' </summary>
        Public Sub Init()
            ReDim dt(3)
            ReDim tm(3)
            ReDim wtl(8)
            ReDim snd(8)
            ReDim KntSw(4)
            ReDim jsksw(2)
    End Sub
    End Structure
    Structure chg_cnt
        Dim jib As Integer
        Dim blk As Integer
        Dim knt As Integer
        Dim gai() As Integer
        ''' <summary>
        ''' gai gets four slots, indices 0 to 3.
        ''' </summary>
        Public Sub Init()
            ReDim gai(3)
        End Sub
    End Structure
    Structure chg_saf
        Dim Kt() As Double
        Dim tn() As Double
        Dim kj() As Double
        Dim kjA() As Double
        Dim kjB() As Double
        Dim Tt() As Double
        Dim Hk() As Double
        ''' <summary>
        ''' Each of the seven arrays gets three slots, 0 to 2.
        ''' </summary>
        Public Sub Init()
            ReDim Kt(2)
            ReDim tn(2)
            ReDim kj(2)
            ReDim kjA(2)
            ReDim kjB(2)
            ReDim Tt(2)
            ReDim Hk(2)
        End Sub
    End Structure
    Structure chg_jsk
        Dim Xs() As Double      'ジャッキ配置
        Dim Xe() As Double
        Dim ww(,) As Double 'ジャッキ荷重
        ''' <summary>
        ''' Xs and Xe get five slots each, the same count as M_JSK, and ww becomes a 5 by 6 table,
        ''' indices 0 to 4 by 0 to 5.
        ''' </summary>
        Public Sub Init()
            ReDim Xs(4)      'ジャッキ配置
            ReDim Xe(4)
            ReDim ww(4, 5) 'ジャッキ荷重
        End Sub
    End Structure
    Structure chg_dat
        Dim beta As Double 'ｸｰﾗﾝﾝ1:傾斜角
        Dim fai() As Double '傾斜角
        Dim dlt(,) As Double '層厚
        Dim gnm(,) As Double '単位体積重量
        ''' <summary>
        ''' fai gets 17 slots, dlt is 17 by 3 and gnm is 17 by 4, so the first index runs 0 to 16 in
        ''' all three.
        ''' </summary>
        Public Sub Init()
            ReDim fai(16) '傾斜角
            ReDim dlt(16, 2) '層厚
            ReDim gnm(16, 3) '単位体積重量
        End Sub
    End Structure
    Structure chg_ken
        Dim nk As Integer 'ｸｰﾗﾝﾝ1:こう数
        Dim Cx As Double        'ｸｰﾗﾝﾝ1:重心Ｘ
        Dim Cy As Double        'ｸｰﾗﾝﾝ1:重心Ｙ
        Dim mk As Double        'ｸｰﾗﾝﾝ1:幅
        Dim nt As Integer       'ｸｰﾗﾝﾝ1:土質数
        Dim bl() As Integer     'ｸｰﾗﾝﾝ1:土質
        Dim Nd As Integer '計算点:ｸｰﾗﾝﾝ深さの計算点数
        Dim dx() As Double  '計算点Ｘ
        Dim dy() As Double  '計算点Ｙ
        'ｸｰﾗﾝﾝ1:土質
        Dim Bd As chg_dat
        ''' <summary>
        ''' Allocates bl, dx and dy only. The nested Bd is not initialised here, so its arrays need
        ''' a separate Bd.Init call.
        ''' </summary>
        Public Sub Init()
            ReDim bl(20)     'ｸｰﾗﾝﾝ1:土質
            ReDim dx(16)  '計算点Ｘ
            ReDim dy(16)  '計算点Ｙ
        End Sub
    End Structure
    Structure chg_mkj
        Dim Np As Integer    '曲線近似基点数
        Dim xx() As Double  '曲線近似基点Ｘ
        Dim yy() As Double  '曲線近似基点Ｙ
        Dim ww(,) As Double  '曲線近似基点応力
        ''' <summary>
        ''' xx and yy get 17 slots, and ww is 17 by 3 with the same first index range, 0 to 16.
        ''' </summary>
        Public Sub Init()
            ReDim xx(16)  '曲線近似基点Ｘ
            ReDim yy(16)  '曲線近似基点Ｙ
            ReDim ww(16, 2)  '曲線近似基点応力
        End Sub
    End Structure
    Structure chg_jiban
        '入力
        Dim dsw As Integer  '1:粘性土  2:砂(内部摩擦角直接入力)
        Dim kgm() As Double '表層土の単位重量
        Dim sgm() As Double '支持土の単位重量
        Dim dgm() As Double '埋没土の単位重量
        Dim ds() As Double  '表層土の層厚
        Dim dn() As Double
        Dim beta As Double  ' 傾斜角
        Dim nr As Double    '        粘性土 支持力係数Nr
        Dim Nq As Double    '        砂 支持力係数Nq
        Dim sfai As Double  '内部摩擦角
        Dim N As Integer '杭本数
        Dim ksw As Integer  'KTB,KTC-2 安定性検討用フラグ       0:KTC ,1:KTC-2
        '出力
        Dim k As Double '表層土の単位体積重量×土被り厚=単位面積あたりの土の重量
        Dim c As Double '表層土の粘着力
        Dim cdl As Double
        Dim sa As Double    '常時ｶｰｿﾞﾙ作用なし
        Dim sf As Double
        Dim sg As Double
        Dim snr As Double
        Dim snq As Double   '常時 内部摩擦角と単位体積重量

        Dim Sk As Double    '土圧評価用安全に対して
        Dim sc As Double
        Dim scdl As Double
        ''' <summary>
        ''' Only the five input arrays are allocated, each with three slots. The output fields are
        ''' scalars and need no allocation.
        ''' </summary>
        Public Sub Init()
            ReDim kgm(2) '表層土の単位重量
            ReDim sgm(2) '支持土の単位重量
            ReDim dgm(2) '埋没土の単位重量
            ReDim ds(2)  '表層土の層厚
            ReDim dn(2)
        End Sub
    End Structure
    Structure chg_snp_line '土質境界線
        Dim Np() As Integer
        Dim xx(,) As Double
        Dim yy(,) As Double
        ''' <summary>
        ''' Np holds one count for each of six rows. xx and yy are 6 by 51, so each row has room for
        ''' point indices 0 to 50.
        ''' </summary>
        Public Sub Init()
            ReDim Np(5)
            ReDim xx(5, 50)
            ReDim yy(5, 50)
        End Sub
    End Structure
    Structure Hikinami_A
        Dim Swa As Integer
        Dim Swb As Integer
        Dim Twl() As Double '地層帯ごとの土被り厚[main番号]
        Dim Tnm() As String '地層帯の名前[main番号]
        Dim Tpit As Double
        Dim wSw() As Integer    '地下水の設定/0:設定なし/1:全地層に設定
        Dim Wwl() As Double
        Dim Wnm() As String
        ''' <summary>
        ''' All five arrays get five slots, 0 to 4.
        ''' </summary>
        Public Sub Init()
            ReDim Twl(4) '地層帯ごとの土被り厚[main番号]
            ReDim Tnm(4) '地層帯の名前[main番号]
            ReDim wSw(4)    '地下水の設定/0:設定なし/1:全地層に設定
            ReDim Wwl(4)
            ReDim Wnm(4)
        End Sub
    End Structure
    Structure Hikinami_B
        '諸係数   検討対象範囲のみ
        Dim Swa() As Integer    '荷重継続期間別の低減係数/1:1.25/2:0.75/3:0.4
        Dim Swb() As Integer    '漁礁設置の有無 /0:無/1:有
        Dim Swc() As Integer    'qf係数
        Dim Hd() As Double       '橋台・橋脚の杭径[main番号]
        Dim Tt() As Double       '設計杭径
        Dim ll() As Double       '橋台・橋脚の杭の長さ[main番号]
        Dim Gh() As Double       '橋梁桁下の有効上空間長[m]
        Dim Gd() As Double       '橋脚の部材呼び名[mm]/[main番号]
        ''' <summary>
        ''' All eight arrays get five slots, 0 to 4.
        ''' </summary>
        Public Sub Init()
            ReDim Swa(4) '荷重継続期間別の低減係数/1:1.25/2:0.75/3:0.4
            ReDim Swb(4) '漁礁設置の有無 /0:無/1:有
            ReDim Swc(4) 'qf係数
            ReDim Hd(4)  '橋台・橋脚の杭径[main番号]
            ReDim Tt(4)  '設計杭径
            ReDim ll(4)  '橋台・橋脚の杭の長さ[main番号]
            ReDim Gh(4)  '橋梁桁下の有効上空間長[m]
            ReDim Gd(4)  '橋脚の部材呼び名[mm]/[main番号]
        End Sub
    End Structure
    Structure Hikinami_C
        Dim zx() As Double
        Dim zy() As Double
        ''' <summary>
        ''' zx and zy get three slots each.
        ''' </summary>
        Public Sub Init()
            ReDim zx(2)
            ReDim zy(2)
    End Sub
    End Structure
    Structure Mrd_dosou
        Dim Nd As Integer
        Dim Lv() As Double
        Dim gm(,) As Double
        ''' <summary>
        ''' Lv gets four slots and gm becomes a 4 by 4 table.
        ''' </summary>
        Public Sub Init()
            ReDim Lv(3)
            ReDim gm(3, 3)
        End Sub
    End Structure
    ''' <summary>
    ''' Has no arrays and so no Init. Nm defaults to Nothing and the numbers default to 0.
    ''' </summary>
    Structure chg_gai
        Dim Nm As String    '荷重名
        Dim v As Double '鉛直荷重[kN/m]
        Dim h As Double '水平荷重[kN/m]
        Dim x As Double '座標X
        Dim y As Double '座標Y
    End Structure
    ''' <summary>
    ''' All switches are plain Integers that default to 0, so this structure needs no Init.
    ''' </summary>
    Structure Dt_Option_Sw
        Dim DA_sw As Integer
        Dim DB_sw As Integer
        Dim DC_sw As Integer
        Dim DE_sw As Integer
        Dim DD_sw As Integer
        Dim ZS_kt As Integer
        Dim YA_sw As Integer
        Dim JA_sw As Integer
        Dim JB_sw As Integer
        Dim JC_sw As Integer
        Dim JD_sw As Integer
        Dim ZS_sw As Integer
    End Structure
    'Module_TenguX
    Dim menv As chg_env

    ''' <summary>
    ''' Has 16 elements, indices 0 to 15. Each element is a separate value that needs its own Init
    ''' and Bd.Init.
    ''' </summary>
    Public mken(15) As chg_ken
    Public minf As chg_inf
    ''' <summary>
    ''' Using M_JSK as the upper bound gives six elements, 0 to 5, and each one needs its own Init.
    ''' </summary>
    Public mjib(M_JSK) As chg_jiban
    Public mcnt As chg_cnt
    Public msaf As chg_saf
    Public mjsk As chg_jsk
    Public mdat As chg_dat
    Public mmkj As chg_mkj
    Public msp As chg_snp_line

    Public KL_SW3 As Integer

    Public NamiA As Hikinami_A
    Public NamiB As Hikinami_B
    ''' <summary>
    ''' M_ptn - 1 as the upper bound gives exactly M_ptn elements, 16, and each gets its own zx and
    ''' zy after Init.
    ''' </summary>
    Public NamiC(M_ptn - 1) As Hikinami_C
    Public Mrds As Mrd_dosou
    Public OpSw As Dt_Option_Sw
    ''' <summary>
    ''' A 4 by 4 grid, M_tpa rows by M_tpb columns, because each bound is its constant minus one.
    ''' </summary>
    Public mga(M_tpa - 1, M_tpb - 1) As chg_gai
End Module
