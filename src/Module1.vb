' Holds the shared design input in module-level structures and moves it between memory and
' shift_jis text files. input_data resets every field to a default and then reads CDM_DAT.CST from
' CDMM_PATH. openfile loads a condition file (.MSJ) and then a block file (.MBJ), and the '*'
' version header on the .MSJ decides which optional lines exist. savefile writes the same layout
' at version 20, either as the user's files or as CDMMJKN/CDMMBLK copies that chk_data compares.
' The structures' Init methods must run first, because the array fields exist only after Init.
Imports AECLicense2
Module Module1
    ''' <summary>
    ''' General job settings. Init sizes dt, tm and wtl to four slots (indices 0 to 3), but
    ''' input_data, openfile and savefile use only indices 0 to 2. The integer switches are small
    ''' codes whose meanings the field comments give, and each one takes a single line in the .MSJ
    ''' file.
    ''' </summary>
    Structure cdm_inf  '共通　一般情報
        Public df As String             '条件ﾌｧｲﾙ名
        Public dt() As Integer          '日付
        Public tm() As Integer          '時刻
        Public gyoumu As String         '業務名
        Public ks As Integer            '仕様  0:震度法 1:標準加速度法 2:詳細加速度法, 3:地下水流況
        Public Tp As Integer            '構造　
        Public ap As Double             '補正係数
        Public asw As Integer           'カウンター
        Public sd As Integer            '壁体の背面　
        Public wtl() As Double          '単位容積重量
        Public m_tani As Double         '長さの単位　　0:ｍ,1:cm,2:mm
        Public n_kijyun As Double       '逆Ｔ土留め基準値 アンカー支持か鋼製切梁の設置間隔
        Public n_kijyun2 As Double      '逆Ｔ土留め基準値 自立式のみの掘削深さ
        Public Sk As Integer           '背面土圧の取り扱い 0:クーロン 1:修正物部
        Public kijyun As Integer        '基準空間隔 sw  0:鋼材間隔 1:腹起し・胸木間隔
        Public nk As Integer            '断面決定順 [0:詳細断面決定 1:目標断面決定 2:断面照査 -1:内部(実際は目標断面決定時になる)]
        Public en As Integer            '道示におる詳細法(有効土被り) 0:条件部 1:背面部
        Public jdv As Integer           '道示における詳細法 0:水位一体 1:水位分離 2:桟橋構造 3:荷揚岸壁構造
        Public eki As Integer           '液状化の検討 0:未検討 1:検討
        Public koka As Integer          ' 0:有効応力 1:全応力②　
        ''' <summary>
        ''' Must run before input_data or openfile, because both assign to elements of these arrays
        ''' and never allocate them.
        ''' </summary>
        Public Sub Init()
            ReDim dt(3)
            ReDim tm(3)
            ReDim wtl(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Per-zone coefficients. Each array has three slots, but every file line stores only indices 0
    ''' and 1, as a comma-separated pair.
    ''' </summary>
    Structure cdm_ork  '共通　各工区ごとデータ
        Public assyuku() As Double      '圧縮強度系数
        Public sendan() As Double       'せん断強度系数
        Public anzen() As Double        '圧縮強度系数
        Public danmen As Double          '土圧係数,前面残留水圧比
        Public sinrai As Double         '信頼度
        Public genba As Double          '現場係数
        Public kyoudohi As Double       '材料係数
        Public kyoudo As Double         '断面決定用鋼材許容度
        Public skyoudo() As Double      '継手用鋼材許容度
        ''' <summary>
        ''' Allocates the three-slot arrays. input_data and openfile fill elements 0 and 1 directly,
        ''' so they need this to have run first.
        ''' </summary>
        Public Sub Init()
            ReDim assyuku(2)
            ReDim sendan(2)
            ReDim anzen(2)
            ReDim skyoudo(2)
        End Sub
    End Structure

    ''' <summary>
    ''' Back-side conditions. tiiki, jiban and jyuuyou are pairs (indices 0 and 1), each stored on
    ''' one comma-separated .MSJ line. Nd_sw1 and Nd_sw2 exist in the file only from version 9,
    ''' d_keisuu and esw from version 4, and syu_kl and kl_sw from version 11.
    ''' </summary>
    Structure cdm_snd    '共通　背面条件
        Public ss As Integer             '表面荷重 0:なし 1:法律により強制 2:制限なし
        Public ws As Integer            '水位設定 0:一体 1:分離
        Public ds As Integer            '載荷重　0:なし 1:法律により強制　
        Public rw As Integer            '円弧すべり 0:大 1:小
        Public Sk As Integer           '地震時自動設定 0:陸上部のみ 1:海中部のみ 2:上記以外
        Public Hk As Integer           '石城港における標高(0:設定値 1:計画高)
        Public Nd_sw1 As Integer         '浸透流解析による部材設計 0：しない 1：する
        Public Nd_sw2 As Integer         '浸透流解析による液状化検討 0：しない 1：する
        Public sekkei As Double         '設計水位
        Public suityuu As Double        '水中単位体積重量
        Public kansei As Double
        Public kansei_CDM As Double
        Public tiiki() As Double
        Public jiban() As Double
        Public jyuuyou() As Double
        Public d_keisuu As Double        '水中単位体積重量
        Public esw As Integer           '地震時掘削においてあらかじめ根入れ土を除く場合
        Public syu_kl As Double
        Public kl_sw As Integer
        ''' <summary>
        ''' Allocates the three paired arrays. Only indices 0 and 1 are read, written or cleared in
        ''' this module.
        ''' </summary>
        Public Sub Init()
            ReDim tiiki(2)
            ReDim jiban(2)
            ReDim jyuuyou(2)
        End Sub
    End Structure

    ''' <summary>
    ''' Study-section settings. bl is sized by M_BLK, so it has 21 slots, and input_data clears only
    ''' the first 20. nk starts at -1 in input_data, and openfile replaces it with the value stored
    ''' in the file.
    ''' </summary>
    Structure chg_ken  '共通
        Public nk As Integer            '検討順番
        Public Cx As Double            '検討断面の水平位置(慣性水平力の作用位置)
        Public Cy As Double
        Public mk As Double           '検討間隔
        Public nt As Integer           '検討断面数
        Public bl() As Integer          '検討位置のブロック番号
        ''' <summary>
        ''' Gives bl one slot per block index up to M_BLK, the same bound cdm_body uses.
        ''' </summary>
        Public Sub Init()
            ReDim bl(M_BLK)
        End Sub
    End Structure

    ''' <summary>
    ''' A point list with room for 16 coordinates per axis. The .MSJ layout stores 15 per axis
    ''' (three lines of five) after a count line that goes into Nd. savefile also uses Nd - 1 to
    ''' decide how many cdm_djk entries carry real data.
    ''' </summary>
    Structure chg_pnt
        Public Nd As Integer              '点数
        Public xd() As Double             'X座標
        Public yd() As Double             'Y座標
        Public Sub Init()
            ReDim xd(15)
            ReDim yd(15)
        End Sub
    End Structure

    ''' <summary>
    ''' Ground-coefficient settings. No, xx and yy have 81 slots, and the files use 80 of them as 16
    ''' lines of five. input_data starts every used No slot at -1. After openfile, the first ccnt.tk
    ''' pairs of xx/yy are copied into the Tkj list.
    ''' </summary>
    Structure cdm_thk  '共通
        Public tk As Integer            '鋼管用地盤係数の取り扱い 0:土質試験結果 1:道示にある換算係数を用いる
        Public t_keisya As Double       '標値の角度
        Public k_keisya As Double       '標値の角度
        Public jyougen() As Double      '地盤係数算定法 上限
        Public kuutyuu() As Double      '地盤係数算定法 空中
        Public suityuu() As Double      '地盤係数算定法 水中
        Public No() As Integer          '地盤番号
        Public xx() As Double           'X座標
        Public yy() As Double           'Y座標
        Public hk_sw As Integer
        ''' <summary>
        ''' The three-slot arrays are written as three values per line. The 81-slot arrays are
        ''' filled by index m*5+k, so they need at least 80 slots.
        ''' </summary>
        Public Sub Init()
            ReDim jyougen(3)
            ReDim kuutyuu(3)
            ReDim suityuu(3)
            ReDim No(80)
            ReDim xx(80)
            ReDim yy(80)
        End Sub
    End Structure

    ''' <summary>
    ''' In the files, the five-value arrays (xmin to jisinji) take five comma values per line and
    ''' the four-value arrays (Xs to ji) take four. Init allocates one spare slot for each.
    ''' </summary>
    Structure cdm_jsk  '共通　路体
        Public kajyuu() As Double       '荷重の方向 0:斜め 1:垂直
        Public jd_kajyu() As Double       '路体の等価単位堆積重量 0:水位の上 1:水位の下
        Public xmin() As Double         '路体の海側法先
        Public xmax() As Double         '路体の陸側法先
        Public jyouji() As Double       '路体の上部　0:混成 1:上部工基礎捨石 2:上部工捨石 3:捨石
        Public jisinji() As Double      '路体の地震時水平震度 0:混成 1:上部工基礎捨石 2:上部工捨石 3:捨石
        Public Xs() As Double           '割増値
        Public Xe() As Double           '割増値
        Public jy() As Double           '割増値
        Public ji() As Double           '割増値
        Public kr As Integer            '粘土層のモデル化(0:条件設定値 1:中詰土の単位体積重量の1/2)
        Public kr2 As Integer            '粘土層のモデル化(0:条件設定値 1:中詰土の単位体積重量の1/2)
        Public Sub Init()
            ReDim kajyuu(2)
            ReDim jd_kajyu(2)
            ReDim xmin(5)
            ReDim xmax(5)
            ReDim jyouji(5)
            ReDim jisinji(5)
            ReDim Xs(4)
            ReDim Xe(4)
            ReDim jy(4)
            ReDim ji(4)
        End Sub
    End Structure

    ''' <summary>
    ''' Three named entries per side. The global cgai holds one of these per side, and each entry
    ''' takes five lines in the .MSJ: the name, two values, x and y.
    ''' </summary>
    Structure cdm_gai
        Public No() As cdm_gai_no     'No
        Public Sub Init()
            ReDim No(3)
        End Sub
    End Structure

    ''' <summary>
    ''' Fifteen layer entries per side (Init allocates 16). At the current format version each entry
    ''' takes eleven lines in the .MSJ, and savefile writes all 15 entries whether or not they are
    ''' in use.
    ''' </summary>
    Structure cdm_djk   '共通　地下構造物
        Public No() As cdm_djk_no     'No
        Public Sub Init()
            ReDim No(15)
        End Sub
    End Structure

    ''' <summary>
    ''' Block record used when the slot's type code a.Tp is 2 or 3. a.Tp also holds the type code of
    ''' every block, because openfile and savefile branch on it for all slots. xdmy and ydmy have
    ''' 149 slots: the current block layout carries 148 of them, and files below version 3 carry 74.
    ''' </summary>
    Structure cdm_blk1  '壁体１
        Public Tp As Integer            'ブロックの種類
        Public Swa As Integer        '田
        Public Nm As String             'ブロック名
        Public Gx As Double             'X座標
        Public Gy As Double             'Y座標
        Public vl As Double             '長さ
        Public wt() As Double           '単位体積重量
        Public bx As Double             'X方向の幅
        Public by As Double             'Y方向の幅
        Public Cx As Double             'X方向の重心座標
        Public Cy As Double             'Y方向の重心座標
        Public nb As Integer            'コンクリート形状点数
        Public nl As Integer            '鋼材の数
        Public h() As Double            '鋼材の幅
        Public b() As Double            '鋼材の高さ
        Public l() As Double            '鋼材の長さ
        Public S() As Double            'ピッチ
        Public bs() As Double           'コンクリート形状点のX座標
        Public ls() As Double           'コンクリート形状点のY座標
        Public nnp As Integer           '中詰土の単位体積重量の選択 0:土丹相当 1:上載沖積層相当
        Public Nnm() As String           '中詰土の名称
        Public Nst() As Double          '中詰土の地震用換算 N値
        Public ng3() As Double          '中詰土の地震用土質性状ごと補正N値
        Public ng1() As Double          '中詰土の常時背面土の設計 N値
        Public ng2() As Double          '中詰土の常時背面土圧計算用 N値
        Public npdmy As Integer         'ダミー(Nst,ng1,ng2,nnpにセット)
        Public xdmy() As Double         'ダミー
        Public ydmy() As Double         'ダミー
        Public nhdmy As Integer        'ダミー （鋼材の数)
        ''' <summary>
        ''' Sizes every array one slot beyond what the files carry. For example, wt has seven slots
        ''' but six values are read and written.
        ''' </summary>
        Public Sub Init()
            ReDim wt(6)
            ReDim b(4)
            ReDim h(4)
            ReDim l(4)
            ReDim S(4)
            ReDim bs(8)
            ReDim ls(8)
            ReDim Nnm(8)
            ReDim Nst(8)
            ReDim ng3(8)
            ReDim ng1(8)
            ReDim ng2(8)
            ReDim xdmy(148)
            ReDim ydmy(148)
        End Sub
    End Structure

    ''' <summary>
    ''' Block record used for every type code not handled by a, c, d or e. This covers -1 (an unused
    ''' slot) and types 6 and 7, which savefile inspects. x and y have 119 slots, and the files
    ''' carry 118 of them as eleven lines of ten plus one line of eight.
    ''' </summary>
    Structure cdm_blk2  '壁体2
        Public Nm As String
        Public Gx As Double             'X座標
        Public Gy As Double             'Y座標
        Public vl As Double             '長さ
        Public wt() As Double
        Public bx As Double             'X方向の幅
        Public by As Double             'Y方向の幅
        Public Cx As Double             'X方向の重心座標
        Public Cy As Double             'Y方向の重心座標
        Public Np As Integer
        Public nt As Integer
        Public x() As Double
        Public y() As Double
        Public lla As Double         '単位長さの体積
        Public llb As Double         '単位長さの体積
        Public Sub Init()
            ReDim wt(6)
            ReDim x(118)
            ReDim y(118)
        End Sub
    End Structure

    ''' <summary>
    ''' Block record used when a.Tp is 4. The files carry four partition coordinates per axis,
    ''' followed by kb and a fixed block of filler lines.
    ''' </summary>
    Structure cdm_blk3  '壁体3
        Public Nm As String
        Public Gx As Double             'X座標
        Public Gy As Double             'Y座標
        Public vl As Double             '長さ
        Public wt() As Double
        Public bx As Double             'X方向の幅
        Public by As Double             'Y方向の幅
        Public Cx As Double             'X方向の重心座標
        Public Cy As Double             'Y方向の重心座標
        Public ww As Double             'B型ケーソンの幅
        Public Bb As Double             'B型ケーソンの幅
        Public Hh As Double             'B型ケーソンの長さ
        Public ll As Double             'B型ケーソンの奥行き
        Public x() As Double            'B型ケーソン中仕切り底版のX座標
        Public y() As Double            'B型ケーソン中仕切り底版のY座標
        Public kb As Double             'B型ケーソン中抜率
        Public Sub Init()
            ReDim wt(6)
            ReDim x(4)
            ReDim y(4)
        End Sub
    End Structure

    ''' <summary>
    ''' Block record used when a.Tp is 5. It has the same steel and infill fields as cdm_blk1, but
    ''' its xdmy/ydmy carry only 74 values in the files at every format version. nf and idmy take
    ''' the file positions where cdm_blk1 keeps nb and nl.
    ''' </summary>
    Structure cdm_blk4  '壁体4
        Public Swa As Integer        '田
        Public Nm As String             'ブロック名
        Public Gx As Double             'X座標
        Public Gy As Double             'Y座標
        Public vl As Double             '長さ
        Public wt() As Double           '単位体積重量
        Public bx As Double             'X方向の幅
        Public by As Double             'Y方向の幅
        Public Cx As Double             'X方向の重心座標
        Public Cy As Double             'Y方向の重心座標
        Public nf As Integer            '背面のコンクリートの計算方法
        Public idmy As Integer           'ダミー
        Public h() As Double            '鋼材の幅
        Public b() As Double            '鋼材の高さ
        Public l() As Double            '鋼材の長さ
        Public S() As Double            'ピッチ
        Public bs() As Double           'コンクリート形状点のX座標
        Public ls() As Double           'コンクリート形状点のY座標
        Public nnp As Integer           '中詰土の単位体積重量の選択 0:土丹相当 1:上載沖積層相当
        Public Nnm() As String           '中詰土の名称
        Public Nst() As Double          '中詰土の地震用換算 N値
        Public ng3() As Double          '中詰土の地震用土質性状ごと補正N値
        Public ng1() As Double          '中詰土の常時背面土の設計 N値
        Public ng2() As Double          '中詰土の常時背面土圧計算用 N値
        Public npdmy As Integer         'ダミー(Nst,ng1,ng2,nnpにセット)
        Public xdmy() As Double         'ダミー
        Public ydmy() As Double         'ダミー 
        Public nhdmy As Integer        'ダミー （鋼材の数)
        Public Sub Init()
            ReDim wt(6)
            ReDim b(4)
            ReDim h(4)
            ReDim l(4)
            ReDim S(4)
            ReDim bs(8)
            ReDim ls(8)
            ReDim Nnm(8)
            ReDim Nst(8)
            ReDim ng3(8)
            ReDim ng1(8)
            ReDim ng2(8)
            ReDim xdmy(74)
            ReDim ydmy(74)
        End Sub
    End Structure

    ''' <summary>
    ''' Block record used when a.Tp is 8. It holds cdm_blk3's fields plus ShbNo and RLSw, which the
    ''' files store right after kb and before the filler lines.
    ''' </summary>
    Structure chg_blk5  '壁体5

        Public Nm As String
        Public Gx As Double             'X座標
        Public Gy As Double             'Y座標
        Public vl As Double             '長さ
        Public wt() As Double
        Public bx As Double             'X方向の幅
        Public by As Double             'Y方向の幅
        Public Cx As Double             'X方向の重心座標
        Public Cy As Double             'Y方向の重心座標
        Public ww As Double             'B型ケーソンの幅
        Public Bb As Double             'B型ケーソンの幅
        Public Hh As Double             'B型ケーソンの長さ
        Public ll As Double             'B型ケーソンの奥行き
        Public x() As Double          'B型ケーソン中仕切り底版のX座標
        Public y() As Double          'B型ケーソン中仕切り底版のY座標
        Public kb As Double             'B型ケーソン中抜率
        Public ShbNo As Integer         '遮水矢板用ﾌﾞﾛｯｸ名
        Public RLSw As Integer          '法線の向き
        Public Sub Init()
            ReDim wt(6)
            ReDim x(4)
            ReDim y(4)
        End Sub
    End Structure

    ''' <summary>
    ''' The wall body: M_BLK + 1 block slots, of which openfile and savefile use 0 to 19. nt is
    ''' loaded from the second .MBJ line, where savefile writes the number of slots whose type is
    ''' not -1.
    ''' </summary>
    Structure cdm_body         '壁体構成
        Public nt As Integer
        Public bl() As cdm_blk
        ''' <summary>
        ''' Allocates every layout record of every slot. That way each array exists whichever layout
        ''' a.Tp later selects, and input_data can pre-fill a and b for all slots.
        ''' </summary>
        Public Sub Init()
            ReDim bl(M_BLK)
            For m = 0 To M_BLK
                bl(m).a.Init()
                bl(m).b.Init()
                bl(m).c.Init()
                bl(m).d.Init()
                bl(m).e.Init()
                bl(m).dmy.Init()
            Next
        End Sub
    End Structure


    ''' <summary>
    ''' Two polylines (rows 0 and 1) with room for 51 points each. In the files, Np for both rows
    ''' shares one line, followed by 50 X values per row as five lines of ten, then the Y values in
    ''' the same shape.
    ''' </summary>
    Structure cdm_snp_line
        Public Np() As Integer
        Public xx(,) As Double
        Public yy(,) As Double
        Public Sub Init()
            ReDim Np(2)
            ReDim xx(2, 50)
            ReDim yy(2, 50)
        End Sub
    End Structure

    ''' <summary>
    ''' Settings loaded by input_data from CDM_DAT.CST, one value per line in a fixed order.
    ''' n_houkai is the exception: it takes two comma-separated values on one line. jdv and marume
    ''' may be absent at the end of that file.
    ''' </summary>
    Structure cdm_amz    '壁体更新
        Public h_masatu As Double
        Public n_houkai() As Double
        Public atumitu As Double
        Public seisi As Double
        Public tihyou_d As Double
        Public mds As Integer
        Public nk As Integer
        Public kcal As Integer
        Public s_maru As Integer
        Public rw As Integer
        Public lw As Integer
        Public n_pit As Double
        Public en As Integer
        Public jdv As Integer
        Public marume As Integer
        Public Sub Init()
            ReDim n_houkai(2)
        End Sub
    End Structure

    ''' <summary>
    ''' One entry of the Sh_Blk table. It is read and written only for .MBJ files at version 6 or
    ''' later. shh, sdv and svv are filled from index 0 for Nh rows. px/py and Ps/pe are filled from
    ''' index 1 up to Np and nl, so their index 0 is never read or written here.
    ''' </summary>
    Structure Sh_Blk_Dt     '遮水矢板ブロック修正用
        Public Bn As String '遮水矢板ブロック名
        Public Tp As String '０；直線　１；折れ線　２；鼓進型　３；傾斜型
        Public Bb As Double
        Public ll As Double
        Public Hh As Double
        Public Gx As Double
        Public Gy As Double
        Public Vv As Double '遮水矢板ブロックの単位体積重量
        Public gm As Double     'コンクリートの単位体積重量
        Public Nh As Integer    '計算用折れ線点数
        Public shh() As Double
        Public sdv() As Double
        Public svv() As Double
        Public Np As Integer    '図面用形状点数
        Public px() As Double
        Public py() As Double
        Public nl As Integer    '計算用折れ線最低点
        Public Ps() As Integer
        Public pe() As Integer
        Public sgx() As Double      '遮水矢板ブロック内の水平移動量の変化量
        Public pk() As Integer      '移動量が変化する計算用折れ線点
        Public SGxSw As Integer
        Public Sub Init()
            ReDim shh(50)
            ReDim sdv(50)
            ReDim svv(50)
            ReDim px(100)
            ReDim py(100)
            ReDim Ps(100)
            ReDim pe(100)
            ReDim sgx(50)
            ReDim pk(100)
        End Sub
    End Structure

    ''' <summary>
    ''' Safety factors held as two sets, canz(0) and canz(1). Each field is stored in the .MSJ as
    ''' the pair for index 0 and index 1 on one comma-separated line.
    ''' </summary>
    Structure cdm_anz
        Public katudou As Double
        Public tentou As Double
        Public sijiryoku As Double
        Public sijiryoku2 As Double
        Public nukedasi As Double
    End Structure

    ''' <summary>
    ''' One block slot holding every layout side by side. a.Tp chooses which member carries the
    ''' data: 2 or 3 uses a, 4 uses c, 5 uses d, 8 uses e, and any other value uses b. dmy is
    ''' initialised but is not read or written in this module.
    ''' </summary>
    Structure cdm_blk
        Public a As cdm_blk1
        Public b As cdm_blk2
        Public c As cdm_blk3
        Public d As cdm_blk4
        Public e As chg_blk5
        Public dmy As cdm_blk2
    End Structure

    ''' <summary>
    ''' In the .MSJ these appear in the order tk, md, jk, jd, sd, gjy, gji, blk. savefile writes the
    ''' jd and sd positions from the d_pnt counts, and the blk position as a fresh count of used
    ''' block slots.
    ''' </summary>
    Structure cdm_cnt
        Public tk As Integer
        Public md As Integer
        Public jk As Integer
        Public sd As Integer
        Public jd As Integer
        Public gjy As Integer
        Public gji As Integer
        Public blk As Integer
    End Structure

    ''' <summary>
    ''' One layer entry. After reading a side's 15 entries, openfile gives c_fi the same combined
    ''' mode in all of them. esw and hijyuu exist in the file from version 4, and c_fi from version
    ''' 15.
    ''' </summary>
    Structure cdm_djk_no
        Public jyougen As Double
        Public kagen As Double
        Public kuutyuu As Double
        Public suityuu As Double
        Public dsw As Integer
        Public n_masatu As Double
        Public nentyaku As Double
        Public n_koubai As Double
        Public esw As Integer
        Public hijyuu As Double           '地震時の比重
        Public c_fi As Integer                         ':0=条件指定 1=粘着力をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢから読込ませる  2=内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅣから読込ませる　3=粘着力/内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢ/Ⅳからそれぞれ読込ませる
    End Structure

    ''' <summary>
    ''' openfile shifts cdst.y by csin(1).y, but only when the loaded .MSJ has no version header.
    ''' </summary>
    Structure cdm_dst
        Public Pdw As Double
        Public y As Double
    End Structure

    Structure cdm_gai_no
        Public meisyou As String
        Public entyoku As Double
        Public suihei As Double
        Public xx As Double
        Public yy As Double
    End Structure

    ''' <summary>
    ''' savefile stops writing a CAL file when d1 is greater than d2. d1 also fills the first two
    ''' values of an unused first layer entry.
    ''' </summary>
    Structure cdm_kjb
        Public x As Double
        Public y As Double
        Public b As Double
        Public d1 As Double                         '上
        Public d2 As Double                         '下
        Public ds As Double
        Public ls As Double
        Public bs As Double
        Public Dl As Double
        Public ll As Double
        Public Bl1 As Double
        Public Bl2 As Double
    End Structure

    ''' <summary>
    ''' Two entries (csin(0) and csin(1)) of six lines each. csin(1).y is also the offset applied to
    ''' cdst.y for files with no version header.
    ''' </summary>
    Structure cdm_sin
        Public x As Double
        Public y As Double
        Public haba As Double
        Public bunsan As Double
        Public hanryoku As Double
        Public m_tani As Double
    End Structure

    ''' <summary>
    ''' For files below version 16, n_masatu2, keisuu_nr2 and keisuu_nq2 are copies of the first
    ''' set. Kt and masatu come from version 7, masatu_UK from 14, Tp1_sw from 10 and katu_B from
    ''' 12.
    ''' </summary>
    Structure cdm_sji
        Public Tp As Integer
        Public jyuuryou As Double
        Public keisuu As Double
        Public enuti As Integer
        Public ns As Integer
        Public n_masatu As Double
        Public keisuu_nr As Double
        Public keisuu_nq As Double
        Public n_masatu2 As Double
        Public keisuu_nr2 As Double
        Public keisuu_nq2 As Double
        Public keisuu_nco As Double
        Public kaburiatu As Double
        Public nentyaku As Double
        Public n_koubai As Double
        Public Kt As Integer
        Public masatu As Double
        Public masatu_UK As Double
        Public Tp1_sw As Integer
        Public katu_B As Integer
    End Structure

    ''' <summary>
    ''' Working folder. input_data, chk_data, and savefile when writing CDMMJKN/CDMMBLK all switch
    ''' the current drive and directory to it, and keisan2 reads sj_keisu from it.
    ''' </summary>
    Public CDMM_PATH As String
    ''' <summary>
    ''' Format version of the last .MSJ loaded by openfile, or 0 when that file has no '*' header
    ''' line. The same value also steers how the matching .MBJ is parsed.
    ''' </summary>
    Public VER_NO As Integer
    Public CDMM_FILE As String  '作業ディレクトリのパス

    Public CDMM_DATA_PATH As String  'Data参照ディレクトリのパス
    Public CDMM_OPEN_PATH As String  'Open参照ディレクトリのパス

    Public SystemVer As String       'ｼｽﾃﾑﾊﾞｰｼﾞｮﾝ
    Public Const ThisApp = "Cdmm_win3"     'このアプリケーションの名前
    Public Const ThisAppWeb = "Cdmm_win2"  'このアプリケーションの名前(WEBへのｱｯﾌﾟﾃﾞｰﾄ時)
    Public Const ThisKey = "Recent Files"   'リストとするキーの値
    Public Path_Exe As String            '本体パス名

    Public Expiry As FrmExpiry           '作成日
    ''' <summary>
    ''' Upper bound for the block arrays, which therefore have 21 slots. openfile also compares
    ''' VER_NO with it, so the bb_k* lines load only from version 20 on.
    ''' </summary>
    Public Const M_BLK = 20
    ''' <summary>
    ''' Used only by keisan here, both as the exponent factor and to convert degrees to radians
    ''' (angle * PAI / 180).
    ''' </summary>
    Public Const PAI = 3.14159265358979

    ''' <summary>
    ''' Shared data that every routine in this module reads or writes directly. The arrays declared
    ''' with (2) have three slots, but the files use only indices 0 and 1.
    ''' </summary>
    Public cinf As cdm_inf      '共通　一般情報
    Public cork As cdm_ork      '共通　各工区ごとデータ
    Public canz(2) As cdm_anz   'アンカー　各工区ごとデータ
    Public csnd As cdm_snd      '共通　背面条件
    Public cken As chg_ken      '共通
    Public d_pnt(2) As chg_pnt
    Public cthk As cdm_thk      '共通
    Public cjsk As cdm_jsk      '共通
    Public csji As cdm_sji      '共通　地震時
    Public cgai(2) As cdm_gai
    Public cdjk(2) As cdm_djk    '共通　地下構造物
    Public ckjb As cdm_kjb      '共通　掘削部
    Public ccnt As cdm_cnt      '共通
    Public gs As cdm_gai_no     '杭打設ﾃﾞｰﾀ
    Public ds As cdm_djk_no     '杭打設ﾃﾞｰﾀ
    Public csin(2) As cdm_sin
    Public cbdy As cdm_body
    Public csp As cdm_snp_line
    ''' <summary>
    ''' 21 slots. N_Sh_Blk counts how many are filled, starting from index 0.
    ''' </summary>
    Public Sh_Blk(20) As Sh_Blk_Dt
    Public cdst As cdm_dst

    '壁体修正・更新
    Public N_Sh_Blk As Integer   '遮水矢板ブロックの数
    ''' <summary>
    ''' One integer per block slot 0 to 19. The .MBJ stores all 20 on one comma-separated line.
    ''' </summary>
    Public Blk_Name(20) As Integer
    Public ccst As cdm_amz

    ''' <summary>
    ''' Resets all shared input to its defaults and then loads the cdm_amz settings from
    ''' CDM_DAT.CST. Every structure's Init must already have run, because only array elements are
    ''' assigned here. No error handler is set, so a missing or malformed file raises to the caller
    ''' after the defaults are already in place.
    ''' </summary>
    Public Sub input_data()
        Dim n As Integer
        Dim i As Integer
        cinf.df = ""        '条件ﾌｧｲﾙ名
        cinf.gyoumu = ""     '業務名称
        For n = 0 To 2
            cinf.dt(n) = 0          '日付
            cinf.tm(n) = 0          '時刻
            cinf.wtl(n) = 0        '単位容積重量
        Next n
        cinf.ks = 2   '＊＊＊　当面、詳細加速度法のみとする　　＊＊＊
        cinf.Tp = 0           '構造　
        cinf.ap = 100                  '補正係数
        cinf.asw = 0             'カウンター
        cinf.sd = 0              '壁体の背面　
        cinf.m_tani = 10.1       '長さの単位　　0:ｍ,1:cm,2:mm, 3:ft
        cinf.n_kijyun = 0
        cinf.n_kijyun2 = 0
        cinf.Sk = 0             '背面土圧の取り扱い 0:クーロン 1:土圧は修正物部
        cinf.kijyun = 0           '基準空間隔 sw  0:鋼材間隔 1:腹起し・胸木間隔
        cinf.nk = 1               '検討順番　[0:詳細断面決定 1:目標断面決定 2:断面照査]
        cinf.en = 0              '道示による詳細法(根入れ無視 0:条件部 1:背面部)
        cinf.jdv = 0            '道示による詳細法 0:水位一体 1:水位分離 2:桟橋構造 3:荷揚岸壁構造
        cinf.eki = 0            '液状化を検討する 0:しない 1:する
        cinf.koka = 1            ' 0:有効応力 1:全応力
        ' The two canz sets get different defaults for most factors. openfile and savefile keep
        ' each pair together on one line in this same index order.
        canz(0).katudou = 1.2 '活動に対する安全率    Ver.4.04 1.1->1.2 変更
        canz(1).katudou = 1.0 '活動に対する安全率    Ver.4.04 1.1->1.0 変更
        canz(0).tentou = 1.2 '転倒・傾斜に対する安全率  Ver.4.04 1.1->1.2 変更
        canz(1).tentou = 1.1 '転倒・傾斜に対する安全率   Ver.4.04 1.0->1.1 変更
        canz(0).sijiryoku = 3.0 '支持力に対する安全率    Ver.4.04 2.0->3.0 変更
        canz(1).sijiryoku = 3.0 '支持力に対する安全率  Ver.4.04 2.0->3.0 変更
        canz(0).sijiryoku2 = 2.5 '支持力に対する安全率    Ver.4.04 2.0->2.5 変更
        canz(1).sijiryoku2 = 2.5 '支持力に対する安全率  Ver.4.04 2.0->2.5 変更
        canz(0).nukedasi = 1.2 '引抜に対する安全率    Ver.4.04 1.1->1.2 変更
        canz(1).nukedasi = 1.1 '引抜に対する安全率   Ver.4.04 1.0->1.1 変更
        cork.assyuku(0) = 0      '圧縮強度系数
        cork.assyuku(1) = 0      '圧縮強度系数
        cork.sendan(0) = 0       'せん断強度系数
        cork.sendan(1) = 0        'せん断強度系数
        cork.anzen(0) = 2.0            '安全度
        cork.anzen(1) = 1.0            '安全度
        cork.danmen = 0.8 '前面残留水圧比 Ver.4.04 1.0->0.8 変更 根拠→道路橋示方書i P.290(07年3月改定版)
        cork.sinrai = 0               '信頼度
        cork.genba = 0               '現場係数
        cork.kyoudohi = 0             '材料係数
        cork.kyoudo = 0               '断面決定用鋼材許容度
        cork.skyoudo(0) = 0           '継手用鋼材許容度
        cork.skyoudo(1) = 0           '継手用鋼材許容度
        csnd.ss = 0         '表面荷重 0:なし 1:法律により強制 2:制限なし
        csnd.ws = 0               '水位設定 0:一体 1:分離
        csnd.ds = 0               '載荷重　0:なし 1:法律により強制　
        csnd.rw = 0               '円弧すべり 0:大 1:小
        csnd.Sk = 0         '地震時自動設定 0:陸上部のみ 1:海中部のみ 2:上記以外
        csnd.Hk = 0            '石城港における標高(0:設定値 1:計画高)
        csnd.Nd_sw1 = 1         '浸透流解析による部材設計 0：しない 1：する
        csnd.Nd_sw2 = 1         '浸透流解析による液状化検討 0：しない 1：する
        csnd.sekkei = 0               '設計水位
        csnd.suityuu = 0              '水中単位体積重量
        csnd.kansei = 0               '完成時の設計水位
        csnd.kansei_CDM = 0               'TSP+  KS5.0(大潮平均満潮位 CDM→CDM+に変更時)

        ' Only indices 0 and 1 of these three arrays are cleared, matching the two values per line
        ' that openfile reads.
        csnd.tiiki(0) = 0           '低水時土圧を求める際の地区分
        csnd.jiban(0) = 0           '低水時土圧を求める際の地盤面
        csnd.jyuuyou(0) = 0          '低水時土圧を求める際の載荷重値
        csnd.tiiki(1) = 0           '低水時土圧を求める際の地区分
        csnd.jiban(1) = 0             '低水時土圧を求める際の地盤面
        csnd.jyuuyou(1) = 0            '低水時土圧を求める際の載荷重値
        csnd.d_keisuu = 1               '水中単位体積重量
        csnd.esw = 1               '地震時掘削においてあらかじめ根入れ土を除く場合
        csnd.syu_kl = 0              'クレーンの転倒防止用地盤アンカー
        csnd.kl_sw = 0              'Ｙ座標 0:モーメントの釣合式から求める 1:任意に決める

        cken.nk = -1              '検討順番
        cken.Cx = 0           '検討断面の重心位置
        cken.Cy = 0           '検討断面の重心位置
        cken.mk = 0           '検討間隔
        cken.nt = 0            '検討断面数
        ' Only slots 0 to 19 of cken.bl are cleared. The slot at index M_BLK keeps its current
        ' value.
        For n = 0 To 19
            cken.bl(n) = 0         '検討位置のブロック番号
        Next n

        ' All 16 slots per axis are cleared for both sides, including index 15, which the files
        ' never carry.
        For n = 0 To 15
            d_pnt(0).xd(n) = 0      'X座標
            d_pnt(0).yd(n) = 0      'Y座標
            d_pnt(1).xd(n) = 0      'X座標
            d_pnt(1).yd(n) = 0      'Y座標

        Next n
        d_pnt(0).Nd = 0
        d_pnt(1).Nd = 0


        cthk.tk = 0
        cthk.t_keisya = 0
        cthk.k_keisya = 0
        For n = 0 To 2
            cthk.jyougen(n) = 0
            cthk.kuutyuu(n) = 0
            cthk.suityuu(n) = 0
        Next n
        ' All 80 ground-number slots that the files use start at -1. The 81st slot is left as Init
        ' made it.
        For n = 0 To 79
            cthk.No(n) = -1
            cthk.xx(n) = 0
            cthk.yy(n) = 0
        Next n
        cthk.hk_sw = 0

        cjsk.kajyuu(0) = 0
        cjsk.kajyuu(1) = 0
        cjsk.jd_kajyu(0) = 0
        cjsk.jd_kajyu(1) = 0
        For n = 0 To 4
            cjsk.xmin(n) = 0
            cjsk.xmax(n) = 0
            cjsk.jyouji(n) = 0
            cjsk.jisinji(n) = 0
        Next n
        For n = 0 To 3
            cjsk.Xs(n) = 0
            cjsk.Xe(n) = 0
            cjsk.jy(n) = 0
            cjsk.ji(n) = 0
        Next n
        cjsk.kr = 0        '粘土層のモデル化 0:条件設定値 1:中詰土の単位体積重量の1/2

        cjsk.kr2 = 0

        ccnt.tk = 0
        ccnt.md = 0         'モード　0:詳細設計 1:目標計画
        ccnt.jk = 0         '継手部
        ccnt.sd = 0         '作図範囲表示
        ccnt.jd = 0         '路体作図位置
        ccnt.gjy = 0        '杭、地下構造物の位置ｾｯﾄ
        ccnt.gji = 0        '杭、地下構造物の位置表示
        ccnt.blk = 0       '最下層ブロック番号

        ckjb.x = 0
        ckjb.y = 0            '上部工の基礎底面の中心のＹ座標
        ckjb.b = 0           '上部工の基礎の幅
        ckjb.d1 = 0          '上部工の上面のＹ座標
        ckjb.d2 = 0           '上部工の基礎底面のＹ座標
        ckjb.ds = 0          '上部工の直下の水深
        ckjb.ls = 0           '上部工の上面のＹ座標
        ckjb.bs = 0          '上部工の基礎からの張り出し幅
        ckjb.Dl = 0           '上部工の平面上の長さ
        ckjb.ll = 0           'クレーンの走行方向の長さ
        ckjb.Bl1 = 0         '平面上の幅
        ckjb.Bl2 = 0          '平面上の幅

        csji.Tp = 0
        csji.jyuuryou = 0
        csji.keisuu = 0.5
        csji.enuti = 0
        csji.ns = 0
        csji.n_masatu = 0
        csji.keisuu_nr = 0
        csji.keisuu_nq = 0
        csji.n_masatu2 = 0
        csji.keisuu_nr2 = 0
        csji.keisuu_nq2 = 0
        csji.keisuu_nco = 0
        csji.kaburiatu = 0
        csji.nentyaku = 0
        csji.n_koubai = 0
        csji.Kt = 1
        csji.masatu = 0
        csji.masatu_UK = 0
        csji.Tp1_sw = 1
        csji.katu_B = 0

        For n = 0 To 1
            For i = 0 To 2
                cgai(n).No(i).meisyou = ""
                cgai(n).No(i).entyoku = 0
                cgai(n).No(i).suihei = 0
                cgai(n).No(i).xx = 0
                cgai(n).No(i).yy = 0
            Next i
        Next n

        For n = 0 To 1
            For i = 0 To 14
                cdjk(n).No(i).jyougen = 0
                cdjk(n).No(i).kagen = 0
                cdjk(n).No(i).kuutyuu = 0
                cdjk(n).No(i).suityuu = 0
                cdjk(n).No(i).dsw = 0
                cdjk(n).No(i).n_masatu = 0
                cdjk(n).No(i).nentyaku = 0
                cdjk(n).No(i).n_koubai = 0
                cdjk(n).No(i).esw = 0
                cdjk(n).No(i).hijyuu = 0
                cdjk(n).No(i).c_fi = 0
            Next i
        Next n

        ' Every block slot starts as type -1. Its type-2/3 N-value arrays and its polygon
        ' coordinates are pre-filled with 9999.0, and openfile applies the same fill again to
        ' slots it reads back with type -1.
        For n = 0 To 19
            cbdy.bl(n).a.Tp = -1
            cbdy.bl(n).a.Swa = 1
            For i = 0 To 7
                cbdy.bl(n).a.Nst(i) = 9999.0
                cbdy.bl(n).a.ng3(i) = 9999.0
                cbdy.bl(n).a.ng1(i) = 9999.0
                cbdy.bl(n).a.ng2(i) = 9999.0
            Next i
            For i = 0 To 117
                cbdy.bl(n).b.x(i) = 9999.0
                cbdy.bl(n).b.y(i) = 9999.0
            Next i
        Next n
        cbdy.nt = 0

        For n = 0 To 1
            csp.Np(n) = 0
            For i = 0 To 49
                csp.xx(n, i) = 0
                csp.yy(n, i) = 0
            Next i
        Next n

        For n = 0 To 1
            csin(n).x = 0
            csin(n).y = 0
            csin(n).haba = 0
            csin(n).bunsan = 0
            csin(n).hanryoku = 0
            csin(n).m_tani = 0
        Next n

        '杭の打設方法
        cdst.Pdw = 0
        ' Clears the cdm_amz fields first, so anything the data file below does not supply keeps a
        ' defined value. mds is the exception and is not cleared here.
        cdst.y = 0
        ccst.h_masatu = 0  '杭の打設抵抗
        ccst.n_houkai(0) = 0
        ccst.n_houkai(1) = 0
        ccst.atumitu = 0
        ccst.seisi = 0
        ccst.tihyou_d = 0

        ccst.nk = 0
        ccst.kcal = 0
        ccst.s_maru = 0
        ccst.rw = 0
        ccst.lw = 0
        ccst.n_pit = 0
        ccst.en = 0
        ccst.jdv = 0
        ccst.marume = 0

        Dim str() As String
        Dim sr As String

        ' CDM_DAT.CST is opened by a relative name, so the drive and directory are switched first.
        ' The change stays in effect after this routine returns.
        ChDrive(CDMM_PATH)
        ChDir(CDMM_PATH)
        Dim sr1 As System.IO.StreamReader
        ' Values come one per line in a fixed order, and the second line holds two comma-separated
        ' values. Val returns 0 for text that does not begin with a number, so a malformed line
        ' silently becomes 0.
        sr1 = My.Computer.FileSystem.OpenTextFileReader("CDM_DAT.CST", System.Text.Encoding.GetEncoding("shift_jis"))
        sr = sr1.ReadLine()
        ccst.h_masatu = Val(sr)
        sr = sr1.ReadLine()
        str = sr.Split(",")
        ccst.n_houkai(0) = Val(str(0))
        ccst.n_houkai(1) = Val(str(1))
        sr = sr1.ReadLine()
        ccst.atumitu = Val(sr)
        sr = sr1.ReadLine()
        ccst.seisi = Val(sr)
        sr = sr1.ReadLine()
        ccst.tihyou_d = Val(sr)
        sr = sr1.ReadLine()
        ccst.mds = Val(sr)        '出力形式
        sr = sr1.ReadLine()
        ccst.nk = Val(sr)
        sr = sr1.ReadLine()
        ccst.kcal = Val(sr)
        sr = sr1.ReadLine()
        ccst.s_maru = Val(sr)

        sr = sr1.ReadLine()
        ccst.rw = Val(sr)
        sr = sr1.ReadLine()
        ccst.lw = Val(sr)
        sr = sr1.ReadLine()
        ccst.n_pit = Val(sr)
        sr = sr1.ReadLine()
        ccst.en = Val(sr)

        ' ReadLine returns Nothing at end of file, so a file that stops after en still loads: jdv
        ' becomes 1 and marume becomes 0.
        sr = sr1.ReadLine()
        If IsNothing(sr) Then
            ccst.jdv = 1
        Else
            ccst.jdv = Val(sr)
        End If

        sr = sr1.ReadLine()
        If IsNothing(sr) Then
            ccst.marume = 0
        Else
            ccst.marume = Val(sr)
        End If

        sr1.Close()

        ' Clears the 20 Sh_Blk entries that openfile may fill and gives each the default gm of
        ' 22.6. Only the first 50 shh/sdv/svv slots and the first 100 px/py/Ps/pe slots are
        ' cleared.
        N_Sh_Blk = 0
        For n = 0 To 19
            Sh_Blk(n).Bn = ""
            Sh_Blk(n).Tp = ""
            Sh_Blk(n).Bb = 0
            Sh_Blk(n).Hh = 0
            Sh_Blk(n).ll = 0
            Sh_Blk(n).Gx = 0
            Sh_Blk(n).Gy = 0
            Sh_Blk(n).Vv = 0
            Sh_Blk(n).gm = 22.6
            Sh_Blk(n).Nh = 0
            For i = 0 To 49
                Sh_Blk(n).shh(i) = 0
                Sh_Blk(n).sdv(i) = 0
                Sh_Blk(n).svv(i) = 0
            Next
            Sh_Blk(n).Np = 0
            For i = 0 To 99
                Sh_Blk(n).px(i) = 0
                Sh_Blk(n).py(i) = 0
            Next
            Sh_Blk(n).nl = 0
            For i = 0 To 99
                Sh_Blk(n).Ps(i) = 0
                Sh_Blk(n).pe(i) = 0
            Next
        Next
        ' openfile's branch for files below version 6 numbers only the used slots, so unused slots
        ' keep this 0.
        For n = 0 To 19
            Blk_Name(n) = 0
        Next
        cls_bbkeisu()
    End Sub

    ''' <summary>
    ''' Loads a job from name.MSJ and then name.MBJ into the shared structures. The first .MSJ line
    ''' sets VER_NO. Each optional field is then read only when VER_NO is high enough, and otherwise
    ''' gets a default, so the order of reads must mirror savefile exactly. If an error occurs, a
    ''' message appears and the routine returns, leaving fields read before the error updated and
    ''' all later fields unchanged.
    ''' </summary>
    Public Sub openfile(ByVal name As String)
        Dim sr As String
        Dim fname As String
        Dim n, m, k, i, j As Integer
        Dim str() As String

        fname = name & ".MSJ"
        ' From here on, any runtime error jumps to NOJOKEN. That includes a missing file, a
        ' missing line where a comma list is expected, and a line with too few comma fields.
        On Error GoTo NOJOKEN

        Dim sr1 As System.IO.StreamReader
        sr1 = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))

        sr = sr1.ReadLine()
        cinf.df = sr


        ' A header of '*' followed by digits carries the format version (for example, '*000020'
        ' gives 20), and the stored file name is on the next line. Files without the header are
        ' version 0, and their first line is already the name.
        If Left(cinf.df, 1) = "*" Then
            VER_NO = Val(Mid(cinf.df, 2))
            sr = sr1.ReadLine()
            cinf.df = sr
        Else

            VER_NO = 0
        End If


        ' savefile writes 'untitled' for an empty name, so this turns it back into an empty
        ' string.
        If cinf.df = "untitled" Then
            cinf.df = ""
        End If


        ' The date and time lines must each hold three comma values. Only indices 0 to 2 are
        ' filled.
        sr = sr1.ReadLine()
        str = sr.Split(",")
        cinf.dt(0) = Val(str(0))
        cinf.dt(1) = Val(str(1))
        cinf.dt(2) = Val(str(2))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cinf.tm(0) = Val(str(0))
        cinf.tm(1) = Val(str(1))
        cinf.tm(2) = Val(str(2))

        sr = sr1.ReadLine()
        cinf.gyoumu = sr

        sr = sr1.ReadLine()
        cinf.ks = Val(sr)


        sr = sr1.ReadLine()
        cinf.Tp = Val(sr)


        ' This is the first version gate. Each field that does not exist in every format version
        ' is read only when VER_NO has reached the version that carries it. Lower versions get
        ' either the default input_data sets or a copy of a related field.
        If VER_NO < 2 Then
            cinf.ap = 100                   '補正係数  追加　VER_NO2
        Else
            sr = sr1.ReadLine()
            cinf.ap = Val(sr)
        End If

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cinf.wtl(0) = Val(str(0))
        cinf.wtl(1) = Val(str(1))
        cinf.wtl(2) = Val(str(2))


        sr = sr1.ReadLine()
        cinf.m_tani = Val(sr)

        ' Below version 18 the file has one base value, so both n_kijyun and n_kijyun2 take it.
        ' From version 18 the line holds the two values separated by a comma.
        If VER_NO < 18 Then
            sr = sr1.ReadLine()
            cinf.n_kijyun = Val(sr)
            cinf.n_kijyun2 = cinf.n_kijyun
        Else
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cinf.n_kijyun = Val(str(0))
            cinf.n_kijyun2 = Val(str(1))
        End If

        sr = sr1.ReadLine()
        cinf.Sk = Val(sr)

        ' kijyun, nk, en and jdv arrive together from version 16. Below that, all four get
        ' input_data's defaults.
        If VER_NO < 16 Then
            cinf.kijyun = 0               '基準空間隔 sw  0:鋼材間隔 1:腹起し・胸木間隔
            cinf.nk = 1               '検討順番　[0:詳細断面決定 1:目標断面決定 2:断面照査]
            cinf.en = 0              '道示による詳細法(根入れ無視 0:条件部 1:背面部)
            cinf.jdv = 0            '道示による詳細法 0:水位一体 1:水位分離 2:桟橋構造 3:荷揚岸壁構造
        Else
            sr = sr1.ReadLine()
            cinf.kijyun = Val(sr)               '基準空間隔 sw  0:鋼材間隔 1:腹起し・胸木間隔

            sr = sr1.ReadLine()
            cinf.nk = Val(sr)               '検討順番　[0:詳細断面決定 1:目標断面決定 2:断面照査]

            sr = sr1.ReadLine()
            cinf.en = Val(sr)              '道示による詳細法(根入れ無視 0:条件部 1:背面部)

            sr = sr1.ReadLine()
            cinf.jdv = Val(sr)            '道示による詳細法 0:水位一体 1:水位分離 2:桟橋構造 3:荷揚岸壁構造 

        End If

        If VER_NO < 17 Then
            cinf.eki = 0            '液状化を検討する 0:しない 1:する
        Else
            sr = sr1.ReadLine()
            cinf.eki = Val(sr)            '液状化を検討する 0:しない 1:する
        End If


        If VER_NO < 20 Then
            cinf.koka = 1            ' 0:有効応力 1:全応力
        Else
            sr = sr1.ReadLine()
            cinf.koka = Val(sr)            ' 0:有効応力 1:全応力

        End If

        ' Each of these paired lines holds the value for index 0, then a comma, then the value for
        ' index 1.
        sr = sr1.ReadLine()
        str = sr.Split(",")
        canz(0).katudou = Val(str(0))
        canz(1).katudou = Val(str(1))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        canz(0).tentou = Val(str(0))
        canz(1).tentou = Val(str(1))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        canz(0).sijiryoku = Val(str(0))
        canz(1).sijiryoku = Val(str(1))

        ' Below version 16 there is no second bearing factor line, so both sets get 2.5, the same
        ' default input_data uses.
        If VER_NO < 16 Then
            canz(0).sijiryoku2 = 2.5
            canz(1).sijiryoku2 = 2.5
        Else
            sr = sr1.ReadLine()
            str = sr.Split(",")
            canz(0).sijiryoku2 = Val(str(0))
            canz(1).sijiryoku2 = Val(str(1))
        End If

        sr = sr1.ReadLine()
        str = sr.Split(",")
        canz(0).nukedasi = Val(str(0))
        canz(1).nukedasi = Val(str(1))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cork.assyuku(0) = Val(str(0))
        cork.assyuku(1) = Val(str(1))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cork.sendan(0) = Val(str(0))
        cork.sendan(1) = Val(str(1))

        ' Below version 5 there is no skyoudo line. Between versions 5 and 13 the line is read but
        ' then replaced by the version-14 gate below.
        If VER_NO < 5 Then
            cork.skyoudo(0) = 0           '継手用鋼材許容度
            cork.skyoudo(1) = 0           '継手用鋼材許容度
        Else
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cork.skyoudo(0) = Val(str(0))
            cork.skyoudo(1) = Val(str(1))

        End If

        ' Below version 14, danmen is set to 0.8 and skyoudo is derived from assyuku, overwriting
        ' any value read above. For example, assyuku values of 1.2 and 1.0 give skyoudo 1.2*3/0.8
        ' = 4.5 and 1.0*2/0.8 = 2.5.
        If VER_NO < 14 Then
            cork.danmen = 0.8
            cork.skyoudo(0) = cork.assyuku(0) * 3 / 0.8
            cork.skyoudo(1) = cork.assyuku(1) * 2 / 0.8
        Else
            sr = sr1.ReadLine()
            cork.danmen = Val(sr)

        End If

        ' These six switches are always present, one per line, in the same order savefile writes
        ' them.
        sr = sr1.ReadLine()
        csnd.ss = Val(sr)            '表面荷重　0:なし 1:法律により強制 2:制限なし

        sr = sr1.ReadLine()
        csnd.ws = Val(sr)               '水位設定　0:一体 1:分離

        sr = sr1.ReadLine()
        csnd.ds = Val(sr)               '載荷重　　0:なし 1:法律により強制

        sr = sr1.ReadLine()
        csnd.rw = Val(sr)               '円弧すべり 0:大 1:小

        sr = sr1.ReadLine()
        csnd.Sk = Val(sr)          '地震時自動設定 0:陸上部のみ 1:海中部のみ 2:上記以外

        sr = sr1.ReadLine()
        csnd.Hk = Val(sr)          '石城港における標高(0:設定値 1:計画高)

        ' Below version 9 both switches default to 1, matching input_data.
        If VER_NO < 9 Then
            csnd.Nd_sw1 = 1
            csnd.Nd_sw2 = 1

        Else
            sr = sr1.ReadLine()
            csnd.Nd_sw1 = Val(sr)          '浸透流解析による部材設計 0:しない 1:する

            sr = sr1.ReadLine()
            csnd.Nd_sw2 = Val(sr)          '浸透流解析による液状化検討 0:しない 1:する
        End If
        '▲▲▲　以上 2014/01/29　H25改良②　鉄鋼12重点プロジェクトでの改造 付帯改造④　浸透流解析　▲▲▲'

        sr = sr1.ReadLine()
        ' sekkei, suityuu and kansei are always present. kansei_CDM follows only from version 14.
        csnd.sekkei = Val(sr)          '設計水位

        sr = sr1.ReadLine()
        csnd.suityuu = Val(sr)          '水中単位体積重量

        sr = sr1.ReadLine()
        csnd.kansei = Val(sr)

        ' Files below version 14 have no separate kansei_CDM line, so it copies kansei.
        If VER_NO < 14 Then
            csnd.kansei_CDM = csnd.kansei
        Else
            sr = sr1.ReadLine()
            csnd.kansei_CDM = Val(sr)          'TSP + KS5.0(大潮平均満潮位 CDM→CDM+変更時)
        End If

        sr = sr1.ReadLine()
        str = sr.Split(",")
        csnd.tiiki(0) = Val(str(0))    '低水時土圧を求める際の地区分
        csnd.tiiki(1) = Val(str(1))    '低水時土圧を求める際の地区分

        sr = sr1.ReadLine()
        str = sr.Split(",")
        csnd.jiban(0) = Val(str(0))    '低水時土圧を求める際の地盤面
        csnd.jiban(1) = Val(str(1))    '低水時土圧を求める際の地盤面

        sr = sr1.ReadLine()
        str = sr.Split(",")
        csnd.jyuuyou(0) = Val(str(0))     '低水時土圧を求める際の載荷重値
        csnd.jyuuyou(1) = Val(str(1))     '低水時土圧を求める際の載荷重値

        ' Below version 4, d_keisuu and esw both default to 1, matching input_data.
        If VER_NO < 4 Then
            csnd.d_keisuu = 1
            csnd.esw = 1  '地震時掘削においてあらかじめ根入れ土を除く場合

        Else
            sr = sr1.ReadLine()
            csnd.d_keisuu = Val(sr)          '水中単位体積重量

            sr = sr1.ReadLine()
            csnd.esw = Val(sr)          '地震時掘削においてあらかじめ根入れ土を除く場合

        End If

        ' Below version 11 there is no syu_kl or kl_sw line, so both default to 0.
        If VER_NO < 11 Then
            csnd.syu_kl = 0              'クレーンの転倒防止用地盤アンカ－

            csnd.kl_sw = 0              'Ｙ座標 0:モーメントの釣合式から求める 1:任意に決める

        Else
            sr = sr1.ReadLine()
            csnd.syu_kl = Val(sr)              'クレーンの転倒防止用地盤アンカ－

            sr = sr1.ReadLine()
            csnd.kl_sw = Val(sr)              'Ｙ座標 0:モーメントの釣合式から求める 1:任意に決める
        End If
        '▲▲▲　地震時掘削においてあらかじめ根入れ土を除く場合の追加 1999.9.29　▲▲▲'

        sr = sr1.ReadLine()
        ' The cken fields are always present, one per line.
        cken.nk = Val(sr)              '検討順番


        sr = sr1.ReadLine()
        cken.Cx = Val(sr)             '検討断面の重心位置

        sr = sr1.ReadLine()
        cken.Cy = Val(sr)             '検討断面の重心位置

        sr = sr1.ReadLine()
        cken.mk = Val(sr)             '検討間隔

        sr = sr1.ReadLine()
        cken.nt = Val(sr)              '検討断面数

        For n = 0 To 1
            sr = sr1.ReadLine()
            d_pnt(n).Nd = Val(sr)
            For m = 0 To 2
                sr = sr1.ReadLine()
                str = sr.Split(",")
                d_pnt(n).xd(m * 5 + 0) = Val(str(0))      'X座標
                d_pnt(n).xd(m * 5 + 1) = Val(str(1))      'X座標
                d_pnt(n).xd(m * 5 + 2) = Val(str(2))      'X座標
                d_pnt(n).xd(m * 5 + 3) = Val(str(3))      'X座標
                d_pnt(n).xd(m * 5 + 4) = Val(str(4))      'X座標
            Next m


            For m = 0 To 2
                sr = sr1.ReadLine()
                str = sr.Split(",")
                d_pnt(n).yd(m * 5 + 0) = Val(str(0))      'Y座標
                d_pnt(n).yd(m * 5 + 1) = Val(str(1))      'Y座標
                d_pnt(n).yd(m * 5 + 2) = Val(str(2))      'Y座標
                d_pnt(n).yd(m * 5 + 3) = Val(str(3))      'Y座標
                d_pnt(n).yd(m * 5 + 4) = Val(str(4))      'Y座標
            Next m
        Next
        '▲▲▲　上から平面図の重心座標の追加　　2014/10/09　鉄鋼12重点プロジェクトでの改造 付帯改造③ 

        sr = sr1.ReadLine()
        ' Twelve single-value ckjb lines, always present, in the order savefile writes them.
        ckjb.x = Val(sr)

        sr = sr1.ReadLine()
        ckjb.y = Val(sr)     '上部工の基礎底面の中心のＹ座標

        sr = sr1.ReadLine()
        ckjb.b = Val(sr)           '上部工の基礎の幅

        sr = sr1.ReadLine()
        ckjb.d1 = Val(sr)           '上部工の上面のＹ座標

        sr = sr1.ReadLine()
        ckjb.d2 = Val(sr)           '上部工の基礎底面のＹ座標

        sr = sr1.ReadLine()
        ckjb.ds = Val(sr)           '上部工の直下の水深


        sr = sr1.ReadLine()
        ckjb.ls = Val(sr)           '上部工の上面のＹ座標

        sr = sr1.ReadLine()
        ckjb.bs = Val(sr)          '上部工の基礎からの張り出し幅

        sr = sr1.ReadLine()
        ckjb.Dl = Val(sr)  '上部工の平面上の長さ

        sr = sr1.ReadLine()
        ckjb.ll = Val(sr)           'クレーンの走行方向の長さ

        sr = sr1.ReadLine()
        ckjb.Bl1 = Val(sr)          '平面上の幅

        sr = sr1.ReadLine()
        ckjb.Bl2 = Val(sr)           '平面上の幅

        ' The ccnt lines follow. After a file written by savefile, jd and sd hold one less than
        ' the two d_pnt counts, and blk holds the number of used block slots.
        sr = sr1.ReadLine()
        ccnt.tk = Val(sr)

        sr = sr1.ReadLine()
        ccnt.md = Val(sr)               'モード　0:詳細設計 1:目標計画

        sr = sr1.ReadLine()
        ccnt.jk = Val(sr)               '継手部

        sr = sr1.ReadLine()
        ' The file keeps jd before sd here, the opposite of the field order in cdm_cnt, so these
        ' two reads must stay in this order.
        ccnt.jd = Val(sr)               '路体作図位置

        sr = sr1.ReadLine()
        ccnt.sd = Val(sr)       '作図範囲表示

        sr = sr1.ReadLine()
        ccnt.gjy = Val(sr)     '杭、地下構造物の位置ｾｯﾄ

        sr = sr1.ReadLine()
        ccnt.gji = Val(sr)     '杭、地下構造物の位置表示

        sr = sr1.ReadLine()
        ccnt.blk = Val(sr)       '最下層ブロック番号

        sr = sr1.ReadLine()
        cthk.tk = Val(sr)

        ' hk_sw has its own line from version 8. Below that it is 0.
        If VER_NO < 8 Then
            cthk.hk_sw = 0
        Else
            sr = sr1.ReadLine()
            cthk.hk_sw = Val(sr)
        End If

        sr = sr1.ReadLine()
        cthk.t_keisya = Val(sr)       '標値の角度

        sr = sr1.ReadLine()
        cthk.k_keisya = Val(sr)      '標値の角度

        ' Each of these three lines must hold three comma values.
        sr = sr1.ReadLine()
        str = sr.Split(",")
        cthk.jyougen(0) = Val(str(0))
        cthk.jyougen(1) = Val(str(1))
        cthk.jyougen(2) = Val(str(2))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cthk.kuutyuu(0) = Val(str(0))
        cthk.kuutyuu(1) = Val(str(1))
        cthk.kuutyuu(2) = Val(str(2))

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cthk.suityuu(0) = Val(str(0))
        cthk.suityuu(1) = Val(str(1))
        cthk.suityuu(2) = Val(str(2))

        For m = 0 To 15
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cthk.No(m * 5 + 0) = Val(str(0))            '地盤番号
            cthk.No(m * 5 + 1) = Val(str(1))            '地盤番号
            cthk.No(m * 5 + 2) = Val(str(2))            '地盤番号
            cthk.No(m * 5 + 3) = Val(str(3))            '地盤番号
            cthk.No(m * 5 + 4) = Val(str(4))            '地盤番号
        Next

        For m = 0 To 15
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cthk.xx(m * 5 + 0) = Val(str(0))      'X座標
            cthk.xx(m * 5 + 1) = Val(str(1))      'X座標
            cthk.xx(m * 5 + 2) = Val(str(2))      'X座標
            cthk.xx(m * 5 + 3) = Val(str(3))      'X座標
            cthk.xx(m * 5 + 4) = Val(str(4))      'X座標
        Next

        For m = 0 To 15
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cthk.yy(m * 5 + 0) = Val(str(0))      'Y座標
            cthk.yy(m * 5 + 1) = Val(str(1))      'Y座標
            cthk.yy(m * 5 + 2) = Val(str(2))      'Y座標
            cthk.yy(m * 5 + 3) = Val(str(3))      'Y座標
            cthk.yy(m * 5 + 4) = Val(str(4))      'Y座標
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        cjsk.kajyuu(0) = Val(str(0))
        cjsk.kajyuu(1) = Val(str(1))

        ' jd_kajyu has a line only from version 13. Below that, both values are 0.
        If VER_NO < 13 Then
            cjsk.jd_kajyu(0) = 0
            cjsk.jd_kajyu(1) = 0
        Else
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cjsk.jd_kajyu(0) = Val(str(0))
            cjsk.jd_kajyu(1) = Val(str(1))
        End If

        ' The next four lines must each hold at least five comma fields, and the four after them
        ' at least four. A shorter line raises an index error, which goes to NOJOKEN.
        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 4
            cjsk.xmin(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 4
            cjsk.xmax(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 4
            cjsk.jyouji(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 4
            cjsk.jisinji(n) = Val(str(n))
        Next


        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 3
            cjsk.Xs(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 3
            cjsk.Xe(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 3
            cjsk.jy(n) = Val(str(n))
        Next

        sr = sr1.ReadLine()
        str = sr.Split(",")
        For n = 0 To 3
            cjsk.ji(n) = Val(str(n))
        Next

        ' Below version 18 a single kr value is copied into kr2. From version 18 the line holds
        ' both values separated by a comma.
        If VER_NO < 18 Then
            sr = sr1.ReadLine()
            cjsk.kr = Val(sr)        '粘土層のモデル化(0:条件設定値 1:中詰土の単位体積重量の1/2)
            cjsk.kr2 = cjsk.kr    '鋼管杭の時のみ使用
        Else
            sr = sr1.ReadLine()
            str = sr.Split(",")
            cjsk.kr = Val(str(0))        '粘土層のモデル化(0:条件設定値 1:中詰土の単位体積重量の1/2)
            cjsk.kr2 = Val(str(1))    '鋼管杭の時のみ使用
        End If


        ' The seismic block starts with five single-value lines that are always present.
        sr = sr1.ReadLine()
        csji.Tp = Val(sr)

        sr = sr1.ReadLine()
        csji.jyuuryou = Val(sr)

        sr = sr1.ReadLine()
        csji.keisuu = Val(sr)

        sr = sr1.ReadLine()
        csji.enuti = Val(sr)

        sr = sr1.ReadLine()
        csji.ns = Val(sr)

        ' Files below version 16 carry one set of friction angle and coefficients. The second set
        ' copies the first, so later code finds both sets filled.
        If VER_NO < 16 Then
            sr = sr1.ReadLine()
            csji.n_masatu = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nr = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nq = Val(sr)

            csji.n_masatu2 = csji.n_masatu

            csji.keisuu_nr2 = csji.keisuu_nr

            csji.keisuu_nq2 = csji.keisuu_nq
        Else
            sr = sr1.ReadLine()
            csji.n_masatu = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nr = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nq = Val(sr)

            sr = sr1.ReadLine()
            csji.n_masatu2 = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nr2 = Val(sr)

            sr = sr1.ReadLine()
            csji.keisuu_nq2 = Val(sr)

        End If

        ' nentyaku and n_koubai are always present.
        sr = sr1.ReadLine()
        csji.nentyaku = Val(sr)

        sr = sr1.ReadLine()
        csji.n_koubai = Val(sr)

        ' Kt and masatu exist from version 7, and masatu_UK only from version 14 within that.
        ' Lower versions get Kt = 1 and zeros, the same as input_data.
        If VER_NO >= 7 Then
            sr = sr1.ReadLine()
            csji.Kt = Val(sr)

            sr = sr1.ReadLine()
            csji.masatu = Val(sr)

            If VER_NO < 14 Then
                csji.masatu_UK = 0
            Else
                sr = sr1.ReadLine()
                csji.masatu_UK = Val(sr)
            End If
        Else
            csji.Kt = 1
            csji.masatu = 0
            csji.masatu_UK = 0
        End If

        ' Tp1_sw is read from version 10 and katu_B from version 12. Otherwise they get the
        ' defaults 1 and 0.
        If VER_NO >= 10 Then
            sr = sr1.ReadLine()
            csji.Tp1_sw = Val(sr)
        Else
            csji.Tp1_sw = 1
        End If


        If VER_NO >= 12 Then
            sr = sr1.ReadLine()
            csji.katu_B = Val(sr)
        Else
            csji.katu_B = 0
        End If

        ' Two sides of three entries, each entry taking five lines (name, two values, x, y), so 30
        ' lines in all.
        For n = 0 To 1
            For m = 0 To 2
                sr = sr1.ReadLine()
                cgai(n).No(m).meisyou = sr

                sr = sr1.ReadLine()
                cgai(n).No(m).entyoku = Val(sr)

                sr = sr1.ReadLine()
                cgai(n).No(m).suihei = Val(sr)

                sr = sr1.ReadLine()
                cgai(n).No(m).xx = Val(sr)

                sr = sr1.ReadLine()
                cgai(n).No(m).yy = Val(sr)

            Next m
        Next

        ' Each side has 15 entries. Eight lines per entry are always present, esw and hijyuu
        ' appear from version 4, and c_fi from version 15. m and j are reset here and reused as
        ' flags for this side.
        For n = 0 To 1
            m = 0
            j = 0

            For k = 0 To 14
                sr = sr1.ReadLine()
                cdjk(n).No(k).jyougen = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).kagen = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).kuutyuu = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).suityuu = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).dsw = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).n_masatu = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).nentyaku = Val(sr)

                sr = sr1.ReadLine()
                cdjk(n).No(k).n_koubai = Val(sr)

                If VER_NO < 4 Then
                    cdjk(n).No(k).esw = 0            '先行掘削対象土
                    cdjk(n).No(k).hijyuu = 0            '地震時の比重
                Else
                    sr = sr1.ReadLine()
                    cdjk(n).No(k).esw = Val(sr)            '先行掘削対象土

                    sr = sr1.ReadLine()
                    cdjk(n).No(k).hijyuu = Val(sr)            '地震時の比重
                End If
                If VER_NO < 15 Then
                    cdjk(n).No(k).c_fi = 0
                Else
                    sr = sr1.ReadLine()
                    cdjk(n).No(k).c_fi = Val(sr)                      ':0=条件指定 1=粘着力をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢから読込ませる  2=内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅣから読込ませる　3=粘着力/内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢ/Ⅳからそれぞれ読込ませる
                End If
                ' m records whether any entry asks for cohesion from a block (c_fi 1 or 3). j
                ' records whether any entry asks for friction angle (c_fi 2 or 3).
                If cdjk(n).No(k).c_fi = 1 Or cdjk(n).No(k).c_fi = 3 Then m = 1
                If cdjk(n).No(k).c_fi = 2 Or cdjk(n).No(k).c_fi = 3 Then j = 1
            Next k

            ' The mode is then made the same across all 15 entries of the side. For example,
            ' entries with c_fi 0, 1 and 2 set both flags, so every entry becomes 3. If no entry
            ' had 1, 2 or 3, the values stay as read.
            If m = 1 And j = 0 Then
                For k = 0 To 14
                    cdjk(n).No(k).c_fi = 1
                Next k
            End If

            If m = 0 And j = 1 Then
                For k = 0 To 14
                    cdjk(n).No(k).c_fi = 2
                Next k
            End If

            If m = 1 And j = 1 Then
                For k = 0 To 14
                    cdjk(n).No(k).c_fi = 3
                Next k
            End If

        Next

        ' The Np pair comes first. Then, for each row, five lines of ten X values fill indices
        ' i*10+j (0 to 49), followed by the Y values in the same shape.
        sr = sr1.ReadLine()
        str = sr.Split(",")
        csp.Np(0) = Val(str(0))
        csp.Np(1) = Val(str(1))

        For n = 0 To 1
            For i = 0 To 4
                sr = sr1.ReadLine()
                str = sr.Split(",")
                For j = 0 To 9
                    csp.xx(n, i * 10 + j) = Val(str(j))      'X座標
                Next

            Next i
        Next

        For n = 0 To 1
            For i = 0 To 4
                sr = sr1.ReadLine()
                str = sr.Split(",")
                For j = 0 To 9
                    csp.yy(n, i * 10 + j) = Val(str(j))      'Y座標
                Next
            Next i
        Next


        ' Six single-value lines per side, side 0 first.
        For n = 0 To 1
            sr = sr1.ReadLine()
            csin(n).x = Val(sr)

            sr = sr1.ReadLine()
            csin(n).y = Val(sr)

            sr = sr1.ReadLine()
            csin(n).haba = Val(sr)

            sr = sr1.ReadLine()
            csin(n).bunsan = Val(sr)

            sr = sr1.ReadLine()
            csin(n).hanryoku = Val(sr)

            sr = sr1.ReadLine()
            csin(n).m_tani = Val(sr)
        Next


        '杭の打設方法
        sr = sr1.ReadLine()
        ' cdst.Pdw and cdst.y are always present. cdst.y may be shifted after the block file is
        ' read.
        cdst.Pdw = Val(sr)

        sr = sr1.ReadLine()
        cdst.y = Val(sr)

        ' The bb_* tables exist only from version 16 (VER_NO > 15). Each line is a pair for
        ' entries 0 and 1, except the bb_siji line, which holds suna and nendo of entry 0. Files
        ' below version 16 leave all of these tables as they were before the call.
        If VER_NO > 15 Then
            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu1(0).r = Val(str(0))
            bb_katu1(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu1(0).S = Val(str(0))
            bb_katu1(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu1(0).M = Val(str(0))
            bb_katu1(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu2(0).r = Val(str(0))
            bb_katu2(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu2(0).S = Val(str(0))
            bb_katu2(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_katu2(0).M = Val(str(0))
            bb_katu2(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tento(0).r = Val(str(0))
            bb_tento(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tento(0).S = Val(str(0))
            bb_tento(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tento(0).M = Val(str(0))
            bb_tento(1).M = Val(str(1))

            ' This is the only bb_* line that does not hold an index-0/index-1 pair: both of its
            ' values go into entry 0.
            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_siji(0).suna = Val(str(0))
            bb_siji(0).nendo = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_siji2(0).r = Val(str(0))
            bb_siji2(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_siji2(0).S = Val(str(0))
            bb_siji2(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_siji2(0).M = Val(str(0))
            bb_siji2(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_siji2(0).b = Val(str(0))
            bb_siji2(1).b = Val(str(1))
            '▲▲▲　H27改造　本体構造物設計支援の充実　▲▲▲'

            If VER_NO >= 19 Then
                ' Present only when VER_NO is 19 or more. These three bb_siji3 lines sit between
                ' bb_siji2 and bb_tansi, so skipping the gate would shift every later read.
                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_siji3(0).r = Val(str(0))
                bb_siji3(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_siji3(0).S = Val(str(0))
                bb_siji3(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_siji3(0).b = Val(str(0))
                bb_siji3(1).b = Val(str(1))
            End If

            ' bb_tansi, bb_send1, bb_send2, bb_nuke and bb_nork follow, three lines each, in the
            ' same order savefile writes them.
            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tansi(0).r = Val(str(0))
            bb_tansi(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tansi(0).S = Val(str(0))
            bb_tansi(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_tansi(0).M = Val(str(0))
            bb_tansi(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send1(0).r = Val(str(0))
            bb_send1(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send1(0).S = Val(str(0))
            bb_send1(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send1(0).M = Val(str(0))
            bb_send1(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send2(0).r = Val(str(0))
            bb_send2(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send2(0).S = Val(str(0))
            bb_send2(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_send2(0).M = Val(str(0))
            bb_send2(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nuke(0).r = Val(str(0))
            bb_nuke(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nuke(0).S = Val(str(0))
            bb_nuke(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nuke(0).M = Val(str(0))
            bb_nuke(1).M = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nork(0).r = Val(str(0))
            bb_nork(1).r = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nork(0).S = Val(str(0))
            bb_nork(1).S = Val(str(1))

            sr = sr1.ReadLine()
            str = sr.Split(",")
            bb_nork(0).M = Val(str(0))
            bb_nork(1).M = Val(str(1))

            ' The bb_k* group comes last and is present from version 20. The comparison uses
            ' M_BLK, whose value is 20.
            If VER_NO >= M_BLK Then
                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_kkatu(0).r = Val(str(0))
                bb_kkatu(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_kkatu(0).S = Val(str(0))
                bb_kkatu(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_kkatu(0).M = Val(str(0))
                bb_kkatu(1).M = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktento(0).r = Val(str(0))
                bb_ktento(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktento(0).S = Val(str(0))
                bb_ktento(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktento(0).M = Val(str(0))
                bb_ktento(1).M = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksiji(0).r = Val(str(0))
                bb_ksiji(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksiji(0).S = Val(str(0))
                bb_ksiji(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksiji(0).M = Val(str(0))
                bb_ksiji(1).M = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksiji(0).b = Val(str(0))
                bb_ksiji(1).b = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktansi(0).r = Val(str(0))
                bb_ktansi(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktansi(0).S = Val(str(0))
                bb_ktansi(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ktansi(0).M = Val(str(0))
                bb_ktansi(1).M = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksend(0).r = Val(str(0))
                bb_ksend(1).r = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksend(0).S = Val(str(0))
                bb_ksend(1).S = Val(str(1))

                sr = sr1.ReadLine()
                str = sr.Split(",")
                bb_ksend(0).M = Val(str(0))
                bb_ksend(1).M = Val(str(1))
            End If
        End If


        sr1.Close()

        ' From here on, errors go to SHITAIERROR instead, so the message names the block file.
        fname = name & ".MBJ"
        FreeFile()
        On Error GoTo SHITAIERROR
        sr1 = My.Computer.FileSystem.OpenTextFileReader(fname, System.Text.Encoding.GetEncoding("shift_jis"))

        sr = sr1.ReadLine()
        n = Val(sr)          'ブロックの数
        sr = sr1.ReadLine()
        ' The second line is the count of used block slots as savefile writes it, and it becomes
        ' cbdy.nt.
        cbdy.nt = Val(sr)           '検討ブロック数
        ' Exactly 20 block records follow, one per slot, including unused slots. Each record
        ' starts with its type line, and the type decides how many lines the rest of the record
        ' takes, so a wrong type misaligns every later read.
        For n = 0 To 19
            sr = sr1.ReadLine()
            cbdy.bl(n).a.Tp = Val(sr)             'ブロックの種類

            ' Types 2 and 3 use the full cdm_blk1 record. Swa comes first, and the line after it
            ' is read and discarded.
            If cbdy.bl(n).a.Tp = 2 Or cbdy.bl(n).a.Tp = 3 Then
                sr = sr1.ReadLine()
                cbdy.bl(n).a.Swa = (Val(sr))     '遮水矢板鋼材

                sr = sr1.ReadLine()            'ダミー

                sr = sr1.ReadLine()
                ' Names are trimmed because savefile writes an empty name as a run of spaces.
                cbdy.bl(n).a.Nm = Trim(sr)    'ブロック名

                sr = sr1.ReadLine()
                cbdy.bl(n).a.Gx = Val(sr)           'X座標

                sr = sr1.ReadLine()
                cbdy.bl(n).a.Gy = Val(sr)           'Y座標

                sr = sr1.ReadLine()
                cbdy.bl(n).a.vl = Val(sr)           '長さ

                ' Six unit weights on one line fill wt(0) to wt(5). The four steel lines below
                ' need four values each, and the shape lines need eight.
                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 5
                    cbdy.bl(n).a.wt(m) = Val(str(m))         '単位体積重量
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).a.bx = Val(str(0))        'X方向の幅
                cbdy.bl(n).a.by = Val(str(1))         'Y方向の幅

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).a.Cx = Val(str(0))        'X方向の重心座標
                cbdy.bl(n).a.Cy = Val(str(1))        'Y方向の重心座標

                sr = sr1.ReadLine()
                cbdy.bl(n).a.nb = Val(sr)           'コンクリート形状点数

                sr = sr1.ReadLine()
                cbdy.bl(n).a.nl = Val(sr)           '鋼材の数

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).a.h(m) = Val(str(m))      '鋼材の幅
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).a.b(m) = Val(str(m))      '鋼材の高さ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).a.l(m) = Val(str(m))      '鋼材の長さ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).a.S(m) = Val(str(m))      'ピッチ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.bs(m) = Val(str(m))           'コンクリート形状点のX座標
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.ls(m) = Val(str(m))          'コンクリート形状点のY座標
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).a.nnp = Val(sr)            '中詰土の単位体積重量の選択

                ' Eight infill names, one per line, followed by four lines of eight N-values each.
                For m = 0 To 7
                    sr = sr1.ReadLine()
                    cbdy.bl(n).a.Nnm(m) = Trim(sr)    '中詰土の名称
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.Nst(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.ng3(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.ng1(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).a.ng2(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).a.npdmy = Val(sr)         '未使用

                ' Drawing outline points. Below version 3 there are 74 values per axis (seven
                ' lines of ten plus one of four). From version 3 there are 148 (fourteen lines of
                ' ten plus one of eight).
                If VER_NO < 3 Then
                    For m = 0 To 6
                        sr = sr1.ReadLine()
                        str = sr.Split(",")
                        For k = 0 To 9
                            cbdy.bl(n).a.xdmy(m * 10 + k) = Val(str(k))            '作図用最大外形点のX座標
                        Next

                    Next m
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 3
                        cbdy.bl(n).a.xdmy(70 + k) = Val(str(k))            '作図用最大外形点のX座標
                    Next

                    For m = 0 To 6
                        sr = sr1.ReadLine()
                        str = sr.Split(",")
                        For k = 0 To 9
                            cbdy.bl(n).a.ydmy(m * 10 + k) = Val(str(k))            '作図用最大外形点のY座標
                        Next
                    Next m

                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 3
                        cbdy.bl(n).a.ydmy(70 + k) = Val(str(k))            '作図用最大外形点のY座標
                    Next
                Else
                    For m = 0 To 13
                        sr = sr1.ReadLine()
                        str = sr.Split(",")
                        For k = 0 To 9
                            cbdy.bl(n).a.xdmy(m * 10 + k) = Val(str(k))            '作図用最大外形点のX座標
                        Next

                    Next m
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 7
                        cbdy.bl(n).a.xdmy(140 + k) = Val(str(k))           '作図用最大外形点のX座標
                    Next

                    For m = 0 To 13
                        sr = sr1.ReadLine()
                        str = sr.Split(",")
                        For k = 0 To 9
                            cbdy.bl(n).a.ydmy(m * 10 + k) = Val(str(k))           '作図用最大外形点のY座標
                        Next
                    Next m

                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 7
                        cbdy.bl(n).a.ydmy(140 + k) = Val(str(k))           '作図用最大外形点のY座標
                    Next
                End If
                ' The record ends with this single line, which savefile writes from nhdmy.
                sr = sr1.ReadLine()
                cbdy.bl(n).a.nhdmy = Val(sr)          '未使用

            ElseIf cbdy.bl(n).a.Tp = 4 Then

                ' Type 4: the two leading lines are discarded, the cdm_blk3 fields follow, and
                ' then come 24 filler lines (23 in the loop plus one) matching the zeros savefile
                ' writes.
                sr = sr1.ReadLine()
                sr = sr1.ReadLine()

                sr = sr1.ReadLine()
                cbdy.bl(n).c.Nm = Trim(sr)     'ブロック名

                sr = sr1.ReadLine()
                cbdy.bl(n).c.Gx = Val(sr)           'X座標

                sr = sr1.ReadLine()
                cbdy.bl(n).c.Gy = Val(sr)           'Y座標

                sr = sr1.ReadLine()
                cbdy.bl(n).c.vl = Val(sr)           '長さ

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 5
                    cbdy.bl(n).c.wt(m) = Val(str(m))         '単位体積重量
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).c.bx = Val(str(0))        'X方向の幅
                cbdy.bl(n).c.by = Val(str(1))         'Y方向の幅

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).c.Cx = Val(str(0))        'X方向の重心座標
                cbdy.bl(n).c.Cy = Val(str(1))        'Y方向の重心座標

                sr = sr1.ReadLine()
                cbdy.bl(n).c.ww = Val(sr)            'B型ケーソンの幅

                sr = sr1.ReadLine()
                cbdy.bl(n).c.Bb = Val(sr)            'B型ケーソンの幅

                sr = sr1.ReadLine()
                cbdy.bl(n).c.Hh = Val(sr)            'B型ケーソンの長さ

                sr = sr1.ReadLine()
                cbdy.bl(n).c.ll = Val(sr)            'B型ケーソンの奥行き

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).c.x(m) = Val(str(m))       'B型ケーソン中仕切り底版のX座標
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).c.y(m) = Val(str(m))       'B型ケーソン中仕切り底版のY座標
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).c.kb = Val(sr)            'B型ケーソン中抜率

                For m = 0 To 22
                    sr = sr1.ReadLine()
                Next
                sr = sr1.ReadLine()

            ElseIf cbdy.bl(n).a.Tp = 5 Then

                ' Type 5: Swa is the first line and the second is discarded. The outline arrays
                ' always carry 74 values per axis, whatever VER_NO is.
                sr = sr1.ReadLine()
                cbdy.bl(n).d.Swa = Val(sr)

                sr = sr1.ReadLine()
                sr = sr1.ReadLine()
                cbdy.bl(n).d.Nm = Trim(sr)     'ブロック名

                sr = sr1.ReadLine()
                cbdy.bl(n).d.Gx = Val(sr)           'X座標

                sr = sr1.ReadLine()
                cbdy.bl(n).d.Gy = Val(sr)           'Y座標

                sr = sr1.ReadLine()
                cbdy.bl(n).d.vl = Val(sr)           '長さ

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 5
                    cbdy.bl(n).d.wt(m) = Val(str(m))         '単位体積重量
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).d.bx = Val(str(0))        'X方向の幅
                cbdy.bl(n).d.by = Val(str(1))         'Y方向の幅

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).d.Cx = Val(str(0))        'X方向の重心座標
                cbdy.bl(n).d.Cy = Val(str(1))        'Y方向の重心座標

                sr = sr1.ReadLine()
                cbdy.bl(n).d.nf = Val(sr)           '背面のコンクリートの計算方法

                sr = sr1.ReadLine()
                cbdy.bl(n).d.idmy = Val(sr)          'ダミー

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).d.h(m) = Val(str(m))      '鋼材の幅
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).d.b(m) = Val(str(m))      '鋼材の高さ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).d.l(m) = Val(str(m))      '鋼材の長さ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).d.S(m) = Val(str(m))      'ピッチ
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.bs(m) = Val(str(m))            'コンクリート形状点のX座標
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.ls(m) = Val(str(m))           'コンクリート形状点のY座標
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).d.nnp = Val(sr)            '中詰土の単位体積重量の選択

                For m = 0 To 7
                    sr = sr1.ReadLine()
                    cbdy.bl(n).d.Nnm(m) = Trim(sr)
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.Nst(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.ng3(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.ng1(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 7
                    cbdy.bl(n).d.ng2(m) = Val(str(m))        '土丹相当の場合、0
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).d.npdmy = Val(sr)         '未使用

                '↓↓2014/01/23修正（H25改造(2)の後追い修正）
                For m = 0 To 6
                    ' Seven lines of ten values fill indices 0 to 69, and the single line below
                    ' fills 70 to 73.
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 9
                        cbdy.bl(n).d.xdmy(m * 10 + k) = Val(str(k))            '作図用最大外形点のX座標
                    Next

                Next m
                sr = sr1.ReadLine()
                str = sr.Split(",")
                For k = 0 To 3
                    cbdy.bl(n).d.xdmy(70 + k) = Val(str(k))            '作図用最大外形点のX座標
                Next

                For m = 0 To 6
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 9
                        cbdy.bl(n).d.ydmy(m * 10 + k) = Val(str(k))            '作図用最大外形点のY座標
                    Next
                Next m

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For k = 0 To 3
                    cbdy.bl(n).d.ydmy(70 + k) = Val(str(k))            '作図用最大外形点のY座標
                Next
                '↑↑2014/01/23修正（H25改造(2)の後追い修正）

                sr = sr1.ReadLine()
                cbdy.bl(n).d.nhdmy = Val(sr)          '未使用

            ElseIf cbdy.bl(n).a.Tp = 8 Then

                ' Type 8 is laid out like type 4, plus ShbNo and RLSw just before the same 24
                ' filler lines.
                sr = sr1.ReadLine()
                sr = sr1.ReadLine()

                sr = sr1.ReadLine()
                cbdy.bl(n).e.Nm = Trim(sr)     'ブロック名

                sr = sr1.ReadLine()
                cbdy.bl(n).e.Gx = Val(sr)           'X座標

                sr = sr1.ReadLine()
                cbdy.bl(n).e.Gy = Val(sr)           'Y座標

                sr = sr1.ReadLine()
                cbdy.bl(n).e.vl = Val(sr)           '長さ

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 5
                    cbdy.bl(n).e.wt(m) = Val(str(m))         '単位体積重量
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).e.bx = Val(str(0))        'X方向の幅
                cbdy.bl(n).e.by = Val(str(1))         'Y方向の幅

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).e.Cx = Val(str(0))        'X方向の重心座標
                cbdy.bl(n).e.Cy = Val(str(1))        'Y方向の重心座標

                sr = sr1.ReadLine()
                cbdy.bl(n).e.ww = Val(sr)            'B型ケーソンの幅

                sr = sr1.ReadLine()
                cbdy.bl(n).e.Bb = Val(sr)            'B型ケーソンの幅

                sr = sr1.ReadLine()
                cbdy.bl(n).e.Hh = Val(sr)            'B型ケーソンの長さ

                sr = sr1.ReadLine()
                cbdy.bl(n).e.ll = Val(sr)            'B型ケーソンの奥行き

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).e.x(m) = Val(str(m))       'B型ケーソン中仕切り底版のX座標
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 3
                    cbdy.bl(n).e.y(m) = Val(str(m))       'B型ケーソン中仕切り底版のY座標
                Next

                sr = sr1.ReadLine()
                cbdy.bl(n).e.kb = Val(sr)            'B型ケーソン中抜率

                sr = sr1.ReadLine()
                cbdy.bl(n).e.ShbNo = Val(sr)     '遮水矢板ブロック名    2015/10/13  H27改造　ブロックNoの一致確認

                sr = sr1.ReadLine()
                cbdy.bl(n).e.RLSw = Val(sr)            '法線の向き

                ' These reads only keep the position in step. The 23 filler lines and the one
                ' after them are not stored.
                For m = 0 To 22
                    sr = sr1.ReadLine()
                Next
                sr = sr1.ReadLine()

            Else
                ' Any other type, including the unused -1, is read as a polygon block (b). A -1
                ' slot also has its type-2/3 fields reset to the values input_data uses, so none
                ' of them survive from an earlier job.
                If cbdy.bl(n).a.Tp = -1 Then
                    cbdy.bl(n).a.Swa = 1
                    For m = 0 To 7
                        cbdy.bl(n).a.Nst(m) = 9999.0
                        cbdy.bl(n).a.ng3(m) = 9999.0
                        cbdy.bl(n).a.ng1(m) = 9999.0
                        cbdy.bl(n).a.ng2(m) = 9999.0
                    Next
                End If
                sr = sr1.ReadLine()              '遮水矢板ダミー
                sr = sr1.ReadLine()              '遮水矢板ダミー

                sr = sr1.ReadLine()
                cbdy.bl(n).b.Nm = Trim(sr)    'ブロック名

                sr = sr1.ReadLine()
                cbdy.bl(n).b.Gx = Val(sr)           'X座標

                sr = sr1.ReadLine()
                cbdy.bl(n).b.Gy = Val(sr)           'Y座標

                sr = sr1.ReadLine()
                cbdy.bl(n).b.vl = Val(sr)           '長さ

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For m = 0 To 5
                    cbdy.bl(n).b.wt(m) = Val(str(m))         '単位体積重量
                Next


                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).b.bx = Val(str(0))        'X方向の幅
                cbdy.bl(n).b.by = Val(str(1))         'Y方向の幅

                sr = sr1.ReadLine()
                str = sr.Split(",")
                cbdy.bl(n).b.Cx = Val(str(0))        'X方向の重心座標
                cbdy.bl(n).b.Cy = Val(str(1))        'Y方向の重心座標

                ' Np and nt are stored as read. The coordinate arrays below are always read in
                ' full, whatever Np is.
                sr = sr1.ReadLine()
                cbdy.bl(n).b.Np = Val(sr)           '頂点数

                sr = sr1.ReadLine()
                cbdy.bl(n).b.nt = Val(sr)           '領域数

                ' Eleven lines of ten plus one line of eight give 118 X values (indices 0 to 117),
                ' then the same for Y. One trailing filler line ends the record.
                For m = 0 To 10
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 9
                        cbdy.bl(n).b.x(m * 10 + k) = Val(str(k))            'X座標
                    Next
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For k = 0 To 7
                    cbdy.bl(n).b.x(110 + k) = Val(str(k))            'X座標
                Next

                For m = 0 To 10
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    For k = 0 To 9
                        cbdy.bl(n).b.y(m * 10 + k) = Val(str(k))           'Y座標
                    Next
                Next

                sr = sr1.ReadLine()
                str = sr.Split(",")
                For k = 0 To 7
                    cbdy.bl(n).b.y(110 + k) = Val(str(k))           'Y座標
                Next

                sr = sr1.ReadLine()
            End If
        Next

        ' From version 6, Blk_Name is one line of 20 comma values. Lower versions number the used
        ' slots in order instead: types -1, 2, -1, 6 give Blk_Name(1) = 0 and Blk_Name(3) = 1, and
        ' the -1 slots keep their previous value.
        If VER_NO >= 6 Then
            sr = sr1.ReadLine()
            str = sr.Split(",")
            For k = 0 To 19
                Blk_Name(k) = str(k)     '遮水矢板ブロック名
            Next
        Else
            k = 0
            For n = 0 To 19
                If cbdy.bl(n).a.Tp >= 0 Then
                    Blk_Name(n) = k
                    k = k + 1
                End If
            Next
        End If

        ' The Sh_Blk table exists only from version 6. N_Sh_Blk must be at most 21, the number of
        ' Sh_Blk slots.
        If VER_NO >= 6 Then
            sr = sr1.ReadLine()
            N_Sh_Blk = Val(sr)
            For n = 0 To N_Sh_Blk - 1
                sr = sr1.ReadLine()
                Sh_Blk(n).Bn = sr     '遮水矢板ブロック名
                sr = sr1.ReadLine()
                Sh_Blk(n).Tp = sr
                sr = sr1.ReadLine()
                str = sr.Split(",")
                ' The six-value line is ordered Bb, Hh, ll, Vv, Gx, Gy. Note that Hh comes before
                ' ll.
                Sh_Blk(n).Bb = Val(str(0))

                Sh_Blk(n).Hh = Val(str(1))

                Sh_Blk(n).ll = Val(str(2))

                Sh_Blk(n).Vv = Val(str(3))

                Sh_Blk(n).Gx = Val(str(4))
                Sh_Blk(n).Gy = Val(str(5))

                sr = sr1.ReadLine()
                Sh_Blk(n).Nh = Val(sr)

                ' Nh rows of three values fill shh, sdv and svv from index 0, so Nh can be at most
                ' 51.
                For m = 0 To Sh_Blk(n).Nh - 1
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    Sh_Blk(n).shh(m) = Val(str(0))
                    Sh_Blk(n).sdv(m) = Val(str(1))
                    Sh_Blk(n).svv(m) = Val(str(2))
                Next
                sr = sr1.ReadLine()
                Sh_Blk(n).Np = Val(sr)
                ' Shape points and the Ps/pe pairs are stored from index 1, so Np and nl can be at
                ' most 100.
                For m = 1 To Sh_Blk(n).Np
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    Sh_Blk(n).px(m) = Val(str(0))
                    Sh_Blk(n).py(m) = Val(str(1))
                Next
                sr = sr1.ReadLine()
                Sh_Blk(n).nl = Val(sr)

                For m = 1 To Sh_Blk(n).nl
                    sr = sr1.ReadLine()
                    str = sr.Split(",")
                    Sh_Blk(n).Ps(m) = Val(str(0))
                    Sh_Blk(n).pe(m) = Val(str(1))
                Next
            Next
        End If
        sr1.Close()

        ' The shift by csin(1).y is applied only when the .MSJ had no version header.
        If VER_NO = 0 Then
            cdst.y = csin(1).y + cdst.y       '杭の打設方法更新Ver形式：2010.3.25 前は竪円半径の指定は直径形状座標系だった。
        End If

        ' Rebuilds the Tkj list from the first ccnt.tk ground points, numbering them from 1. With
        ' ccnt.tk = 3, Tkj(0) to Tkj(2) get No 1, 2, 3 and the xx/yy of slots 0 to 2, and Tkjs
        ' ends at 3. Because Tkjs restarts at 0, earlier entries are overwritten rather than
        ' appended to.
        Tkjs = 0
        For n = 0 To ccnt.tk - 1
            Tkj(Tkjs).No = n + 1
            Tkj(Tkjs).tihyo_x = cthk.xx(n)
            Tkj(Tkjs).tihyo_y = cthk.yy(n)
            Tkjs = Tkjs + 1
        Next

        Exit Sub

' sr1 is closed only if it was ever assigned, so a missing .MSJ shows this message without raising
' a second error.
NOJOKEN:
        MsgBox("条件ﾌｧｲﾙ(.MSJ)が読み込み出来ません。", vbMsgBoxSetForeground + vbCritical, "異常終了")
        If sr1 IsNot Nothing Then sr1.Close()
        Exit Sub
' If opening the .MBJ itself fails, sr1 still refers to the .MSJ reader closed earlier. Calling
' Close on an already closed StreamReader has no effect.
SHITAIERROR:
        MsgBox("壁体構成ﾌﾞﾛｯｸﾌｧｲﾙ(.MBJ)が読み込み出来ません。", vbMsgBoxSetForeground + vbCritical, "異常終了")
        sr1.Close()
        Exit Sub

    End Sub

    ''' <summary>
    ''' Returns the text before the first comma and removes that text and the comma from rd_msg,
    ''' which is passed by reference. For example, "1.5,2,3" returns "1.5" and leaves "2,3".
    ''' </summary>
    Public Function str_read(ByRef rd_msg As String)
        Dim p As Integer

        p = InStr(rd_msg, ",")
        ' With no comma, the whole text is returned and rd_msg is left unchanged. A caller taking
        ' fields one at a time must therefore stop after the expected count rather than wait for
        ' rd_msg to become empty.
        If p = 0 And Len(rd_msg) > 0 Then
            str_read = rd_msg
        Else
            str_read = Left(rd_msg, p - 1)
            rd_msg = Mid(rd_msg, p + 1)
        End If

    End Function

    ''' <summary>
    ''' Computes two coefficients from the friction angle nfai in degrees and returns them through
    ''' wnq and wnr. wnq = e^(π·tanφ)·(1+sinφ)/(1−sinφ), and wnr = (wnq−1)·tan(1.4φ), with φ capped
    ''' at 40.
    ''' </summary>
    Public Sub keisan(ByVal nfai As Double, ByRef wnr As Double, ByRef wnq As Double)
        Dim wfai As Double

        ' The cap keeps both results bounded: as φ approaches 90 degrees, (1−sinφ) approaches
        ' zero. Any angle above 40 returns the values for 40, about wnq 64.2 and wnr 93.7.
        If nfai > 40 Then
            wfai = 40
        Else
            wfai = nfai
        End If

        ' For φ = 30: e^(π·0.577) ≈ 6.13 and (1+0.5)/(1−0.5) = 3, so wnq ≈ 18.4. Then wnr =
        ' 17.4·tan 42° ≈ 15.7.
        wnq = Math.Exp(PAI * Math.Tan(wfai * PAI / 180)) * (1 + Math.Sin(wfai * PAI / 180)) / (1 - Math.Sin(wfai * PAI / 180))
        wnr = (wnq - 1) * Math.Tan(1.4 * wfai * PAI / 180)
    End Sub


    ''' <summary>
    ''' Looks up the two coefficients for the truncated angle in the fixed-width table file sj_keisu
    ''' in CDMM_PATH. No error handler is set, so a missing file raises to the caller.
    ''' </summary>
    Public Sub keisan2(ByVal nfai As Double, ByRef wnr As Double, ByRef wnq As Double)
        Dim n As Integer
        Dim a As String
        Dim sj_keisu As String
        sj_keisu = CDMM_PATH & "\sj_keisu"

        Dim sr1 As System.IO.StreamReader
        sr1 = My.Computer.FileSystem.OpenTextFileReader(sj_keisu, System.Text.Encoding.GetEncoding("shift_jis"))

        ' The first line is a header and is skipped.
        a = sr1.ReadLine()
        Do While sr1.Peek() > -1
            a = sr1.ReadLine()
            ' A line shorter than 12 characters ends the scan, so the table may finish with a
            ' short or blank line.
            If a.Length < 12 Then Exit Do

            ' Each fixed-width row holds the angle in characters 0–3, wnr in 4–11 and wnq in
            ' 12–15.
            n = Val(a.Substring(0, 4))

            wnr = Val(a.Substring(4, 8))
            wnq = Val(a.Substring(12, 4))

            ' Fix truncates, so 32.7 matches the row for 32. A non-matching row zeroes both
            ' outputs, so if no row matches, both end as 0. If no row is read at all, the caller's
            ' values are left untouched.
            If n = Fix(nfai) Then
                Exit Do
            Else
                wnr = 0
                wnq = 0
            End If
        Loop
        ' For angles of 40 or more, these fixed values replace whatever the table produced.
        If Fix(nfai) >= 40 Then
            wnr = 114
            wnq = 80
        End If
        sr1.Close()

    End Sub

    ''' <summary>
    ''' Writes the shared data as a condition file and a block file in the version-20 layout that
    ''' openfile reads. When sr is 0 it writes name.MSJ and name.MBJ in the current directory. Any
    ''' other sr switches to CDMM_PATH and writes CDMMJKN.&lt;name&gt; and CDMMBLK.&lt;name&gt;. sw
    ''' returns 0 on success and -1 when a check stops the write or an I/O error occurs.
    ''' </summary>
    Public Sub savefile(ByVal name As String, ByVal sr As Integer, ByRef sw As Integer)
        Dim n, m, k As Integer
        Dim fname As String

        If sr = 0 Then
            fname = name & ".MSJ"
        Else
            ChDrive(CDMM_PATH)
            ChDir(CDMM_PATH)
            fname = "CDMMJKN" & "." & name
        End If


        Dim mmin As Double
        Dim mmax As Double
        Dim p As Double


        mmax = -9999.999
        mmin = 9999.999
        For m = 0 To 19
            If cbdy.bl(m).a.Tp = 6 Then
                For k = 0 To cbdy.bl(m).b.Np - 1
                    p = cbdy.bl(m).b.y(k) + cbdy.bl(m).b.Gy
                    If p > mmax Then mmax = p
                    If p < mmin Then mmin = p
                Next
            ElseIf cbdy.bl(m).a.Tp = 7 Then
                p = cbdy.bl(m).b.y(0) + cbdy.bl(m).b.Gy
                If p > mmax Then mmax = p
                p = cbdy.bl(m).b.Gy
                If p < mmin Then mmin = p
            End If
        Next

        ' Errors while writing the condition file go to Header1Error. Any existing file is
        ' overwritten, because append is False.
        On Error GoTo Header1Error
        Dim sr1 As System.IO.StreamWriter
        sr1 = My.Computer.FileSystem.OpenTextFileWriter(fname, False, System.Text.Encoding.GetEncoding("shift_jis"))

        ' The version header is always 20, so every field that openfile gates by version must be
        ' written here in its newest form. A new field needs a higher number here and a matching
        ' gate in openfile.
        sr1.WriteLine("*000020")

        ' An empty name is written as 'untitled', which openfile turns back into an empty string.
        If cinf.df <> "" Then
            sr1.WriteLine(cinf.df.ToString)             '条件ﾌｧｲﾙ名
        Else
            sr1.WriteLine("untitled")
        End If

        sr1.WriteLine(cinf.dt(0).ToString & "," & cinf.dt(1).ToString & "," & cinf.dt(2).ToString)     '日付
        sr1.WriteLine(cinf.tm(0).ToString & "," & cinf.tm(1).ToString & "," & cinf.tm(2).ToString)     '時刻
        ' The job name is trimmed in the shared structure itself. A blank name is written as a
        ' single space so its line still exists, and openfile reads it back as that space.
        cinf.gyoumu = Trim(cinf.gyoumu)

        If cinf.gyoumu <> "" Then
            sr1.WriteLine(cinf.gyoumu)
        Else
            sr1.WriteLine(" ")
        End If

        sr1.WriteLine(cinf.ks)                '仕様

        sr1.WriteLine(cinf.Tp)                '構造　　unit=1 min=0 max=9

        sr1.WriteLine(cinf.ap)                '補正係数　　unit=0.01  min=0      max=144

        sr1.WriteLine(cinf.wtl(0).ToString & "," & cinf.wtl(1).ToString & "," & cinf.wtl(2).ToString)  '単位容積重量

        sr1.WriteLine(cinf.m_tani)            '長さの単位　　0:ｍ,1:cm,2:mm

        ' Both base values go on one line, the layout openfile expects from version 18.
        sr1.WriteLine(cinf.n_kijyun.ToString & "," & cinf.n_kijyun2.ToString)       '逆Ｔ土留め基準値 アンカー支持か鋼製切梁の設置間隔“,”  逆Ｔ土留め基準値 自立式のみの掘削深さ
        sr1.WriteLine(cinf.Sk)                'min=0      max=9
        sr1.WriteLine(cinf.kijyun)            '基準空間隔 sw  0:鋼材間隔 1:腹起し・胸木間隔
        sr1.WriteLine(cinf.nk)                '検討順番　[0:詳細断面決定 1:目標断面決定 2:断面照査]
        sr1.WriteLine(cinf.en)               '道示による詳細法(根入れ無視 0:条件部 1:背面部)
        sr1.WriteLine(cinf.jdv)              '道示による詳細法 0:水位一体 1:水位分離 2:桟橋構造 3:荷揚岸壁構造 
        sr1.WriteLine(cinf.eki)                '液状化を検討する 0:しない 1:する
        sr1.WriteLine(cinf.koka)                ' 0:有効応力 1:全応力

        sr1.WriteLine(canz(0).katudou.ToString & "," & canz(1).katudou.ToString)                                '活動に対する安全率　　　　
        sr1.WriteLine(canz(0).tentou.ToString & "," & canz(1).tentou.ToString)                                '転倒・傾斜に対する安全率　　　　
        sr1.WriteLine(canz(0).sijiryoku.ToString & "," & canz(1).sijiryoku.ToString)                             '支持力に対する安全率　　　　
        sr1.WriteLine(canz(0).sijiryoku2.ToString & "," & canz(1).sijiryoku2.ToString)                             '支持力に対する安全率　　　　
        sr1.WriteLine(canz(0).nukedasi.ToString & "," & canz(1).nukedasi.ToString)                            '引抜に対する安全率　　　　
        sr1.WriteLine(cork.assyuku(0).ToString & "," & cork.assyuku(1).ToString)                         '圧縮強度系数　　　　
        sr1.WriteLine(cork.sendan(0).ToString & "," & cork.sendan(1).ToString)                           'せん断強度系数　　　　

        ' skyoudo and danmen are always written, so on reload the version-14 derivation from
        ' assyuku never applies.
        sr1.WriteLine(cork.skyoudo(0).ToString & "," & cork.skyoudo(1).ToString)          '継手用鋼材許容度
        sr1.WriteLine(cork.danmen)

        sr1.WriteLine(csnd.ss)                  '表面荷重　0:なし 1:法律により強制 2:制限なし

        sr1.WriteLine(csnd.ws)               '水位設定　0:一体 1:分離

        sr1.WriteLine(csnd.ds)                '  載荷重　　0:なし 1:法律により強制　

        sr1.WriteLine(csnd.rw)                '円弧すべり 0:大 1:小

        sr1.WriteLine(csnd.Sk)          '地震時自動設定 0:陸上部のみ 1:海中部のみ 2:上記以外


        ' For the calculation copies (sr not 0), when ccst.kcal is non-zero, cthk.tk is 1 and Hk
        ' is not already 1, the Hk line is written as 1. csnd.Hk itself is left unchanged. The
        ' notice is shown only when name is "CAL".
        If sr <> 0 And ccst.kcal <> 0 And cthk.tk = 1 And csnd.Hk <> 1 Then
            If name = "CAL" Then
                MsgBox("海底面～海底面-10ｍ位置にある粘土層の土圧は" & vbCrLf & "見かけの震度を用いて算出します（直線補間は行いません）", vbMsgBoxSetForeground + vbExclamation, "粘土層の土圧")
            End If
            sr1.WriteLine("1")
        Else
            sr1.WriteLine(csnd.Hk)          '石城港における標高((0:設定値 1:計画高)
        End If

        ' These thirteen csnd values follow in exactly the order openfile reads them at version
        ' 20.
        sr1.WriteLine(csnd.Nd_sw1)
        sr1.WriteLine(csnd.Nd_sw2)
        sr1.WriteLine(csnd.sekkei)
        sr1.WriteLine(csnd.suityuu)
        sr1.WriteLine(csnd.kansei)
        sr1.WriteLine(csnd.kansei_CDM)

        sr1.WriteLine(csnd.tiiki(0).ToString & "," & csnd.tiiki(1).ToString)                        '低水時土圧を求める際の地区分
        sr1.WriteLine(csnd.jiban(0).ToString & "," & csnd.jiban(1).ToString)                            '低水時土圧を求める際の地盤面
        sr1.WriteLine(csnd.jyuuyou(0).ToString & "," & csnd.jyuuyou(1).ToString)                            '低水時土圧を求める際の載荷重値

        sr1.WriteLine(csnd.d_keisuu)
        sr1.WriteLine(csnd.esw)
        sr1.WriteLine(csnd.syu_kl)
        sr1.WriteLine(csnd.kl_sw)

        sr1.WriteLine(cken.nk)                'min=0      max=9

        sr1.WriteLine(cken.Cx)               '検討断面の重心位置
        sr1.WriteLine(cken.Cy)               '検討断面の重心位置
        sr1.WriteLine(cken.mk)                '検討間隔 計算間隔（ｍ）
        sr1.WriteLine(cken.nt)                'min=0      max=9

        ' Each side is written as a count line plus three lines of five X values and three of five
        ' Y values, the shape openfile reads back.
        For n = 0 To 1
            sr1.WriteLine(d_pnt(n).Nd)

            For m = 0 To 2
                sr1.WriteLine(d_pnt(n).xd(m * 5 + 0).ToString & "," & d_pnt(n).xd(m * 5 + 1).ToString & "," & d_pnt(n).xd(m * 5 + 2).ToString & "," & d_pnt(n).xd(m * 5 + 3).ToString & "," & d_pnt(n).xd(m * 5 + 4).ToString) 'X座標
            Next m

            For m = 0 To 2
                sr1.WriteLine(d_pnt(n).yd(m * 5 + 0).ToString & "," & d_pnt(n).yd(m * 5 + 1).ToString & "," & d_pnt(n).yd(m * 5 + 2).ToString & "," & d_pnt(n).yd(m * 5 + 3).ToString & "," & d_pnt(n).yd(m * 5 + 4).ToString) 'Y座標 
            Next m
        Next

        ' With name "CAL", d1 greater than d2 stops the save. The message is shown, the .MSJ keeps
        ' only the lines written so far, sw becomes -1, and no .MBJ is written.
        If ckjb.d1 > ckjb.d2 And name = "CAL" Then
            MsgBox("支持層面が傾斜する場合は海側方向に下り傾斜として下さい。", vbMsgBoxSetForeground + vbExclamation, "注意")
            sr1.Close()
            sw = -1
            Exit Sub
        End If

        sr1.WriteLine(ckjb.x)       '上部工の基礎底面の中心のＸ座標
        sr1.WriteLine(ckjb.y)        '上部工の基礎底面の中心のＹ座標
        sr1.WriteLine(ckjb.b)        '上部工の基礎の幅
        sr1.WriteLine(ckjb.d1)          '上部工の上面のＹ座標
        sr1.WriteLine(ckjb.d2)          '上部工の基礎底面のＹ座標
        sr1.WriteLine(ckjb.ds)          '上部工の直下の水深
        sr1.WriteLine(ckjb.ls)         '上部工の上面のＹ座標
        sr1.WriteLine(ckjb.bs)          '上部工の基礎からの張り出し幅
        sr1.WriteLine(ckjb.Dl)              '上部工の平面上の長さ
        sr1.WriteLine(ckjb.ll)              'クレーンの走行方向の長さ
        sr1.WriteLine(ckjb.Bl1)          '平面上の幅
        sr1.WriteLine(ckjb.Bl2)          '平面上の幅

        sr1.WriteLine(ccnt.tk)
        sr1.WriteLine(ccnt.md)             'モード　0:詳細設計 1:目標計画
        sr1.WriteLine(ccnt.jk)             '継手部

        ' These two lines fill the positions where openfile reads ccnt.jd and ccnt.sd, and they
        ' hold one less than each side's point count. For example, Nd values of 4 and 3 are
        ' written as 3 and 2.
        sr1.WriteLine(d_pnt(0).Nd - 1)
        sr1.WriteLine(d_pnt(1).Nd - 1)

        sr1.WriteLine(ccnt.gjy)           '杭、地下構造物の位置ｾｯﾄ
        sr1.WriteLine(ccnt.gji)           '杭、地下構造物の位置表示

        ' The position read back as ccnt.blk gets a fresh count of block slots whose type is not
        ' -1, not the stored ccnt.blk.
        n = 0
        For m = 0 To 19
            If cbdy.bl(m).a.Tp <> -1 Then
                n = n + 1
            End If
        Next m
        sr1.WriteLine(n)                '最下層ブロック番号

        sr1.WriteLine(cthk.tk)
        sr1.WriteLine(cthk.hk_sw)
        sr1.WriteLine(cthk.t_keisya)         '標値の角度
        sr1.WriteLine(cthk.k_keisya)         '標値の角度
        sr1.WriteLine(cthk.jyougen(0).ToString & "," & cthk.jyougen(1).ToString & "," & cthk.jyougen(2).ToString)    '地盤係数算定法 上限
        sr1.WriteLine(cthk.kuutyuu(0).ToString & "," & cthk.kuutyuu(1).ToString & "," & cthk.kuutyuu(2).ToString)    '地盤係数算定法 空中
        sr1.WriteLine(cthk.suityuu(0).ToString & "," & cthk.suityuu(1).ToString & "," & cthk.suityuu(2).ToString)    '地盤係数算定法 水中


        ' Sixteen lines of five values per array, matching the 80 slots openfile fills.
        For m = 0 To 15
            sr1.WriteLine(cthk.No(m * 5 + 0).ToString & "," & cthk.No(m * 5 + 1).ToString & "," & cthk.No(m * 5 + 2).ToString & "," & cthk.No(m * 5 + 3).ToString & "," & cthk.No(m * 5 + 4).ToString) '地盤番号
        Next


        For m = 0 To 15
            sr1.WriteLine(cthk.xx(m * 5 + 0).ToString & "," & cthk.xx(m * 5 + 1).ToString & "," & cthk.xx(m * 5 + 2).ToString & "," & cthk.xx(m * 5 + 3).ToString & "," & cthk.xx(m * 5 + 4).ToString) 'X座標
        Next

        For m = 0 To 15
            sr1.WriteLine(cthk.yy(m * 5 + 0).ToString & "," & cthk.yy(m * 5 + 1).ToString & "," & cthk.yy(m * 5 + 2).ToString & "," & cthk.yy(m * 5 + 3).ToString & "," & cthk.yy(m * 5 + 4).ToString) 'Y座標
        Next

        sr1.WriteLine(cjsk.kajyuu(0).ToString & "," & cjsk.kajyuu(1).ToString)            '荷重の方向 0:斜め 1:垂直

        sr1.WriteLine(cjsk.jd_kajyu(0).ToString & "," & cjsk.jd_kajyu(1).ToString)            '路体の等価単位堆積重量 0:水位の上 1:水位の下
        sr1.WriteLine(cjsk.xmin(0).ToString & "," & cjsk.xmin(1).ToString & "," & cjsk.xmin(2).ToString & "," & cjsk.xmin(3).ToString & "," & cjsk.xmin(4).ToString)               '路体の海側法先
        sr1.WriteLine(cjsk.xmax(0).ToString & "," & cjsk.xmax(1).ToString & "," & cjsk.xmax(2).ToString & "," & cjsk.xmax(3).ToString & "," & cjsk.xmax(4).ToString)            '路体の陸側法先
        sr1.WriteLine(cjsk.jyouji(0).ToString & "," & cjsk.jyouji(1).ToString & "," & cjsk.jyouji(2).ToString & "," & cjsk.jyouji(3).ToString & "," & cjsk.jyouji(4).ToString)          '路体の上部　0:混成 1:上部工基礎捨石 2:上部工捨石 3:捨石
        sr1.WriteLine(cjsk.jisinji(0).ToString & "," & cjsk.jisinji(1).ToString & "," & cjsk.jisinji(2).ToString & "," & cjsk.jisinji(3).ToString & "," & cjsk.jisinji(4).ToString)             '路体の地震時水平震度 0:混成 1:上部工基礎捨石 2:上部工捨石 3:捨石
        sr1.WriteLine(cjsk.Xs(0).ToString & "," & cjsk.Xs(1).ToString & "," & cjsk.Xs(2).ToString & "," & cjsk.Xs(3).ToString)                 '割増値
        sr1.WriteLine(cjsk.Xe(0).ToString & "," & cjsk.Xe(1).ToString & "," & cjsk.Xe(2).ToString & "," & cjsk.Xe(3).ToString)                 '割増値
        sr1.WriteLine(cjsk.jy(0).ToString & "," & cjsk.jy(1).ToString & "," & cjsk.jy(2).ToString & "," & cjsk.jy(3).ToString)                 '割増値
        sr1.WriteLine(cjsk.ji(0).ToString & "," & cjsk.ji(1).ToString & "," & cjsk.ji(2).ToString & "," & cjsk.ji(3).ToString)              '割増値

        ' kr and kr2 share one line, the layout openfile expects from version 18.
        sr1.WriteLine(cjsk.kr.ToString & "," & cjsk.kr2.ToString)      '粘土層のモデル化(0:条件設定値 1:中詰土の単位体積重量の1/2)

        sr1.WriteLine(csji.Tp)
        sr1.WriteLine(csji.jyuuryou)
        sr1.WriteLine(csji.keisuu)
        sr1.WriteLine(csji.enuti)
        sr1.WriteLine(csji.ns)

        ' Both friction sets are always written, so on reload the copying that files below version
        ' 16 use never applies.
        sr1.WriteLine(csji.n_masatu)
        sr1.WriteLine(csji.keisuu_nr)
        sr1.WriteLine(csji.keisuu_nq)

        sr1.WriteLine(csji.n_masatu2)
        sr1.WriteLine(csji.keisuu_nr2)
        sr1.WriteLine(csji.keisuu_nq2)

        sr1.WriteLine(csji.nentyaku)
        sr1.WriteLine(csji.n_koubai)
        sr1.WriteLine(csji.Kt)
        sr1.WriteLine(csji.masatu)

        sr1.WriteLine(csji.masatu_UK)

        sr1.WriteLine(csji.Tp1_sw)
        sr1.WriteLine(csji.katu_B)

        ' Names are trimmed in place. An empty name is written as five spaces so each entry still
        ' takes five lines.
        For m = 0 To 1
            For n = 0 To 2
                cgai(m).No(n).meisyou = Trim(cgai(m).No(n).meisyou)
                If cgai(m).No(n).meisyou <> "" Then
                    sr1.WriteLine(cgai(m).No(n).meisyou)
                Else
                    sr1.WriteLine("     ")
                End If

                sr1.WriteLine(cgai(m).No(n).entyoku)

                sr1.WriteLine(cgai(m).No(n).suihei)

                sr1.WriteLine(cgai(m).No(n).xx)

                sr1.WriteLine(cgai(m).No(n).yy)
            Next

        Next


        ' Each side writes all 15 entries as eleven lines each, matching openfile's version-15
        ' read. Only the first Nd − 1 entries carry their data, and the rest are written as zeros.
        ' For example, Nd = 4 writes entries 0 to 2 and zeroes 3 to 14.
        Dim wdkagen As Double
        Dim nm As Integer
        wdkagen = 0.0

        For m = 0 To 1
            nm = d_pnt(m).Nd - 1

            For n = 0 To 14
                If n < nm Then
                    sr1.WriteLine(cdjk(m).No(n).jyougen)

                    sr1.WriteLine(cdjk(m).No(n).kagen)

                    sr1.WriteLine(cdjk(m).No(n).kuutyuu)

                    sr1.WriteLine(cdjk(m).No(n).suityuu)

                    sr1.WriteLine(cdjk(m).No(n).dsw)

                    ' With name "CAL" and cthk.tk = 1, an entry whose dsw is 2 stops the save,
                    ' leaving the .MSJ truncated and sw at -1.
                    If cdjk(m).No(n).dsw = 2 And name = "CAL" And cthk.tk = 1 Then
                        MsgBox("背面土層に改良土を使用する場合は地表面を直線形状として下さい。", vbMsgBoxSetForeground + vbExclamation, "注意")
                        sr1.Close()
                        sw = -1
                        Exit Sub
                    End If

                    sr1.WriteLine(cdjk(m).No(n).n_masatu)

                    sr1.WriteLine(cdjk(m).No(n).nentyaku)

                    sr1.WriteLine(cdjk(m).No(n).n_koubai)

                    sr1.WriteLine(cdjk(m).No(n).esw)                '先行掘削対象土

                    sr1.WriteLine(cdjk(m).No(n).hijyuu)                '地震時の比重

                    sr1.WriteLine(cdjk(m).No(n).c_fi)                         ':0=条件指定 1=粘着力をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢから読込ませる  2=内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅣから読込ませる　3=粘着力/内部摩擦角をｾﾂﾀﾞｰﾌﾞﾛｯｸﾄⅢ/Ⅳからそれぞれ読込ませる
                Else
                    ' When side 0 has no used entries, its entry 0 gets ckjb.d1 as its first two
                    ' values. Every other unused entry gets zeros for all eleven lines.
                    If m = 0 And n = 0 Then
                        sr1.WriteLine(ckjb.d1)
                        sr1.WriteLine(ckjb.d1)
                    Else
                        sr1.WriteLine(wdkagen)
                        sr1.WriteLine(wdkagen)
                    End If

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    ' The same dsw check also runs on the zero-filled entries, using whatever dsw
                    ' those entries still hold.
                    If cdjk(m).No(n).dsw = 2 And name = "CAL" And cthk.tk = 1 Then
                        MsgBox("背面土層に改良土を使用する場合は地表面を直線形状として下さい。", vbMsgBoxSetForeground + vbExclamation, "注意")
                        sr1.Close()
                        sw = -1
                        Exit Sub
                    End If

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)

                    sr1.WriteLine(wdkagen)
                End If

            Next n
        Next m

        ' Fifty values per row with a line break after every tenth (k Mod 10 = 9) give the five
        ' lines of ten that openfile reads.
        sr1.WriteLine(csp.Np(0).ToString & "," & csp.Np(1).ToString)
        For m = 0 To 1
            For k = 0 To 49
                If k Mod 10 = 9 Then
                    sr1.WriteLine(csp.xx(m, k))
                Else
                    sr1.Write(csp.xx(m, k).ToString & ",")
                End If
            Next k

        Next m

        For m = 0 To 1
            For k = 0 To 49
                If k Mod 10 = 9 Then
                    sr1.WriteLine(csp.yy(m, k))
                Else
                    sr1.Write(csp.yy(m, k).ToString & ",")
                End If
            Next k
        Next m

        For m = 0 To 1
            sr1.WriteLine(csin(m).x)
            sr1.WriteLine(csin(m).y)
            sr1.WriteLine(csin(m).haba)
            sr1.WriteLine(csin(m).bunsan)
            sr1.WriteLine(csin(m).hanryoku)
            sr1.WriteLine(csin(m).m_tani)
        Next    'm


        sr1.WriteLine(cdst.Pdw)
        sr1.WriteLine(cdst.y)

        ' All bb_* tables are written in full, in the order openfile reads them at version 20,
        ' including bb_siji3 and the bb_k* lines.
        sr1.WriteLine(bb_katu1(0).r.ToString & "," & bb_katu1(1).r.ToString)               '砂礫混り土
        sr1.WriteLine(bb_katu1(0).S.ToString & "," & bb_katu1(1).S.ToString)
        sr1.WriteLine(bb_katu1(0).M.ToString & "," & bb_katu1(1).M.ToString)

        sr1.WriteLine(bb_katu2(0).r.ToString & "," & bb_katu2(1).r.ToString)               '砂礫混り土  
        sr1.WriteLine(bb_katu2(0).S.ToString & "," & bb_katu2(1).S.ToString)
        sr1.WriteLine(bb_katu2(0).M.ToString & "," & bb_katu2(1).M.ToString)

        sr1.WriteLine(bb_tento(0).r.ToString & "," & bb_tento(1).r.ToString)               '転倒時斜め飛び土
        sr1.WriteLine(bb_tento(0).S.ToString & "," & bb_tento(1).S.ToString)
        sr1.WriteLine(bb_tento(0).M.ToString & "," & bb_tento(1).M.ToString)

        sr1.WriteLine(bb_siji(0).suna.ToString & "," & bb_siji(0).nendo.ToString)            '抗力土

        sr1.WriteLine(bb_siji2(0).r.ToString & "," & bb_siji2(1).r.ToString)               '砂 （大まかな安全側の値）
        sr1.WriteLine(bb_siji2(0).S.ToString & "," & bb_siji2(1).S.ToString)
        sr1.WriteLine(bb_siji2(0).M.ToString & "," & bb_siji2(1).M.ToString)
        sr1.WriteLine(bb_siji2(0).b.ToString & "," & bb_siji2(1).b.ToString)

        sr1.WriteLine(bb_siji3(0).r.ToString & "," & bb_siji3(1).r.ToString)               '支持材(b
        sr1.WriteLine(bb_siji3(0).S.ToString & "," & bb_siji3(1).S.ToString)
        sr1.WriteLine(bb_siji3(0).b.ToString & "," & bb_siji3(1).b.ToString)

        sr1.WriteLine(bb_tansi(0).r.ToString & "," & bb_tansi(1).r.ToString)               '単杭矢板壁設計
        sr1.WriteLine(bb_tansi(0).S.ToString & "," & bb_tansi(1).S.ToString)
        sr1.WriteLine(bb_tansi(0).M.ToString & "," & bb_tansi(1).M.ToString)

        sr1.WriteLine(bb_send1(0).r.ToString & "," & bb_send1(1).r.ToString)               '洗砂
        sr1.WriteLine(bb_send1(0).S.ToString & "," & bb_send1(1).S.ToString)
        sr1.WriteLine(bb_send1(0).M.ToString & "," & bb_send1(1).M.ToString)

        sr1.WriteLine(bb_send2(0).r.ToString & "," & bb_send2(1).r.ToString)               '洗砂
        sr1.WriteLine(bb_send2(0).S.ToString & "," & bb_send2(1).S.ToString)
        sr1.WriteLine(bb_send2(0).M.ToString & "," & bb_send2(1).M.ToString)

        sr1.WriteLine(bb_nuke(0).r.ToString & "," & bb_nuke(1).r.ToString)               '抜起し土
        sr1.WriteLine(bb_nuke(0).S.ToString & "," & bb_nuke(1).S.ToString)
        sr1.WriteLine(bb_nuke(0).M.ToString & "," & bb_nuke(1).M.ToString)

        sr1.WriteLine(bb_nork(0).r.ToString & "," & bb_nork(1).r.ToString)               '掘りかかった土
        sr1.WriteLine(bb_nork(0).S.ToString & "," & bb_nork(1).S.ToString)
        sr1.WriteLine(bb_nork(0).M.ToString & "," & bb_nork(1).M.ToString)

        sr1.WriteLine(bb_kkatu(0).r.ToString & "," & bb_kkatu(1).r.ToString)               '砂礫混り土
        sr1.WriteLine(bb_kkatu(0).S.ToString & "," & bb_kkatu(1).S.ToString)
        sr1.WriteLine(bb_kkatu(0).M.ToString & "," & bb_kkatu(1).M.ToString)

        sr1.WriteLine(bb_ktento(0).r.ToString & "," & bb_ktento(1).r.ToString)               '転倒時斜め飛び土
        sr1.WriteLine(bb_ktento(0).S.ToString & "," & bb_ktento(1).S.ToString)
        sr1.WriteLine(bb_ktento(0).M.ToString & "," & bb_ktento(1).M.ToString)

        sr1.WriteLine(bb_ksiji(0).r.ToString & "," & bb_ksiji(1).r.ToString)               '抗力土
        sr1.WriteLine(bb_ksiji(0).S.ToString & "," & bb_ksiji(1).S.ToString)
        sr1.WriteLine(bb_ksiji(0).M.ToString & "," & bb_ksiji(1).M.ToString)
        sr1.WriteLine(bb_ksiji(0).b.ToString & "," & bb_ksiji(1).b.ToString)

        sr1.WriteLine(bb_ktansi(0).r.ToString & "," & bb_ktansi(1).r.ToString)               '単杭矢板壁設計
        sr1.WriteLine(bb_ktansi(0).S.ToString & "," & bb_ktansi(1).S.ToString)
        sr1.WriteLine(bb_ktansi(0).M.ToString & "," & bb_ktansi(1).M.ToString)

        sr1.WriteLine(bb_ksend(0).r.ToString & "," & bb_ksend(1).r.ToString)               '洗砂
        sr1.WriteLine(bb_ksend(0).S.ToString & "," & bb_ksend(1).S.ToString)
        sr1.WriteLine(bb_ksend(0).M.ToString & "," & bb_ksend(1).M.ToString)

        sr1.Close()

        If sr = 0 Then
            fname = name & ".MBJ"
        Else
            ChDrive(CDMM_PATH)
            ChDir(CDMM_PATH)
            fname = "CDMMBLK" & "." & name
        End If


        ' Errors while writing the block file go to Header2Error.
        On Error GoTo Header2Error

        sr1 = My.Computer.FileSystem.OpenTextFileWriter(fname, False, System.Text.Encoding.GetEncoding("shift_jis"))
        ' The first line is a fixed 0. The second is the count of used slots, which openfile loads
        ' into cbdy.nt.
        sr1.WriteLine("0")              '壁体構成


        n = 0
        For m = 0 To 19
            If cbdy.bl(m).a.Tp <> -1 Then
                n = n + 1
            End If
        Next m

        sr1.WriteLine(n)          '壁体構成

        ' All 20 slots are written, unused ones as polygon records, so the block file always holds
        ' 20 records for openfile's fixed loop.
        For m = 0 To 19
            sr1.WriteLine(cbdy.bl(m).a.Tp)            'ブロックの種類

            ' Types 2 and 3 write Swa, a "0" filler line and then the cdm_blk1 fields in the order
            ' openfile reads them.
            If cbdy.bl(m).a.Tp = 2 Or cbdy.bl(m).a.Tp = 3 Then       '通常鋼矢板
                sr1.WriteLine(cbdy.bl(m).a.Swa)      '遮水矢板鋼材

                'ダミー
                sr1.WriteLine("0")
                ' The name is trimmed in place. An empty one is written as sixteen spaces so the
                ' line still exists.
                cbdy.bl(m).a.Nm = Trim(cbdy.bl(m).a.Nm)

                If cbdy.bl(m).a.Nm <> "" Then
                    sr1.WriteLine(cbdy.bl(m).a.Nm.ToString)            'ブロック名
                Else
                    sr1.WriteLine("                ")
                End If

                sr1.WriteLine(cbdy.bl(m).a.Gx)                  'X座標

                sr1.WriteLine(cbdy.bl(m).a.Gy)                  'Y座標

                sr1.WriteLine(cbdy.bl(m).a.vl)       '長さ

                ' Each multi-value field is written with a comma after every value except the
                ' last, which ends the line. This gives the one-line lists openfile splits.
                For k = 0 To 5              '単位体積重量
                    If k = 5 Then
                        sr1.WriteLine(cbdy.bl(m).a.wt(k))
                    Else
                        sr1.Write(cbdy.bl(m).a.wt(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).a.bx.ToString & "," & cbdy.bl(m).a.by.ToString) 'X方向の幅, Y方向の幅
                sr1.WriteLine(cbdy.bl(m).a.Cx.ToString & "," & cbdy.bl(m).a.Cy.ToString) 'X方向の重心座標, Y方向の重心座標
                sr1.WriteLine(cbdy.bl(m).a.nb)             'コンクリート形状点数
                sr1.WriteLine(cbdy.bl(m).a.nl)        '鋼材の数
                For k = 0 To 3                                     '鋼材の幅
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).a.h(k))       '鋼材の幅
                    Else
                        sr1.Write(cbdy.bl(m).a.h(k).ToString & ",")       '鋼材の幅
                    End If
                Next k
                For k = 0 To 3                                     '鋼材の高さ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).a.b(k))     '鋼材の高さ
                    Else
                        sr1.Write(cbdy.bl(m).a.b(k).ToString & ",")       '鋼材の高さ
                    End If
                Next k
                For k = 0 To 3                                     '鋼材の長さ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).a.l(k))     '鋼材の長さ
                    Else
                        sr1.Write(cbdy.bl(m).a.l(k).ToString & ",")       '鋼材の長さ
                    End If
                Next k
                For k = 0 To 3                                     'ピッチ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).a.S(k))     'ピッチ
                    Else
                        sr1.Write(cbdy.bl(m).a.S(k).ToString & ",")       'ピッチ
                    End If
                Next k
                For k = 0 To 7                                     'コンクリート形状点のX座標
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.bs(k))           'コンクリート形状点のX座標
                    Else
                        sr1.Write(cbdy.bl(m).a.bs(k).ToString & ",")           'コンクリート形状点のX座標
                    End If
                Next k
                For k = 0 To 7                                     'コンクリート形状点のY座標
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.ls(k))          'コンクリート形状点のY座標
                    Else
                        sr1.Write(cbdy.bl(m).a.ls(k).ToString & ",")          'コンクリート形状点のY座標
                    End If
                Next k

                sr1.WriteLine(cbdy.bl(m).a.nnp)            '中詰土の単位体積重量の選択
                For k = 0 To 7
                    cbdy.bl(m).a.Nnm(k) = Trim(cbdy.bl(m).a.Nnm(k))
                    If cbdy.bl(m).a.Nnm(k) <> "" Then
                        sr1.WriteLine(cbdy.bl(m).a.Nnm(k).ToString)    '中詰土の名称
                    Else
                        sr1.WriteLine("                        ")
                    End If

                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.Nst(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).a.Nst(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.ng3(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).a.ng3(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.ng1(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).a.ng1(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).a.ng2(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).a.ng2(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).a.npdmy)         '未使用
                ' 148 outline values per axis, with a line break after every tenth value and after
                ' the last. This gives fourteen lines of ten and one line of eight, the layout
                ' openfile expects from version 3.
                For k = 0 To 147
                    If k Mod 10 = 9 Or k = 147 Then
                        sr1.WriteLine(cbdy.bl(m).a.xdmy(k))      '作図用最大外形点のX座標
                    Else
                        sr1.Write(cbdy.bl(m).a.xdmy(k).ToString & ",")      '作図用最大外形点のX座標
                    End If
                Next k
                For k = 0 To 147
                    If k Mod 10 = 9 Or k = 147 Then
                        sr1.WriteLine(cbdy.bl(m).a.ydmy(k))      '作図用最大外形点のY座標
                    Else
                        sr1.Write(cbdy.bl(m).a.ydmy(k).ToString & ",")      '作図用最大外形点のY座標
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).a.nhdmy)        '未使用

            ElseIf cbdy.bl(m).a.Tp = 4 Then      ' B型ケーソン

                '遮水矢板ダミー
                sr1.WriteLine("0")
                '遮水矢板ダミー
                sr1.WriteLine("0")
                ' Type 4 starts with two "0" filler lines, where types 2 and 3 have Swa and a
                ' filler.
                cbdy.bl(m).c.Nm = Trim(cbdy.bl(m).c.Nm)

                If cbdy.bl(m).c.Nm <> "" Then
                    sr1.WriteLine(cbdy.bl(m).c.Nm.ToString)            'ブロック名
                Else
                    sr1.WriteLine("                ")
                End If

                sr1.WriteLine(cbdy.bl(m).c.Gx)                 'X座標
                sr1.WriteLine(cbdy.bl(m).c.Gy)          'Y座標
                sr1.WriteLine(cbdy.bl(m).c.vl)          '長さ
                For k = 0 To 5           ' 単位体積重量
                    If k = 5 Then
                        sr1.WriteLine(cbdy.bl(m).c.wt(k))
                    Else
                        sr1.Write(cbdy.bl(m).c.wt(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).c.bx.ToString & "," & cbdy.bl(m).c.by.ToString) 'X方向の幅 'Y方向の幅
                sr1.WriteLine(cbdy.bl(m).c.Cx.ToString & "," & cbdy.bl(m).c.Cy.ToString) 'X方向の重心座標  'Y方向の重心座標
                sr1.WriteLine(cbdy.bl(m).c.ww)          'ケーソンの幅
                sr1.WriteLine(cbdy.bl(m).c.Bb)          'B型ケーソンの幅
                sr1.WriteLine(cbdy.bl(m).c.Hh)          'B型ケーソンの長さ
                sr1.WriteLine(cbdy.bl(m).c.ll)          'B型ケーソンの奥行き
                For k = 0 To 3        'B型ケーソン中仕切り底版のX座標
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).c.x(k))
                    Else
                        sr1.Write(cbdy.bl(m).c.x(k).ToString & ",")
                    End If
                Next k
                For k = 0 To 3        'B型ケーソン中仕切り底版のY座標
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).c.y(k))
                    Else
                        sr1.Write(cbdy.bl(m).c.y(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).c.kb)          'B型ケーソン中抜率
                ' 223 zeros in lines of ten (22 full lines plus one of three), followed by one
                ' more line, give the 24 filler lines openfile skips for type 4.
                For k = 0 To 222         'ダミー
                    If k Mod 10 = 9 Or k = 222 Then
                        sr1.WriteLine("0")
                    Else
                        sr1.Write("0,")
                    End If
                Next k
                sr1.WriteLine("0,0,0,0,0")  'ダミー

            ElseIf cbdy.bl(m).a.Tp = 5 Then ' スーパー鋼管

                ' Type 5 writes its own Swa in the first position, as openfile reads it into
                ' d.Swa.
                sr1.WriteLine(cbdy.bl(m).d.Swa)          '遮水矢板ダミー
                '遮水矢板ダミー
                sr1.WriteLine("0")
                cbdy.bl(m).d.Nm = Trim(cbdy.bl(m).d.Nm)

                If cbdy.bl(m).d.Nm <> "" Then
                    sr1.WriteLine(cbdy.bl(m).d.Nm.ToString)            'ブロック名
                Else
                    sr1.WriteLine("                ")
                End If

                sr1.WriteLine(cbdy.bl(m).d.Gx)                  'X座標

                sr1.WriteLine(cbdy.bl(m).d.Gy)                  'Y座標

                sr1.WriteLine(cbdy.bl(m).d.vl)       '長さ

                For k = 0 To 5              '単位体積重量
                    If k = 5 Then
                        sr1.WriteLine(cbdy.bl(m).d.wt(k))
                    Else
                        sr1.Write(cbdy.bl(m).d.wt(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).d.bx.ToString & "," & cbdy.bl(m).d.by.ToString) 'X方向の幅, Y方向の幅
                sr1.WriteLine(cbdy.bl(m).d.Cx.ToString & "," & cbdy.bl(m).d.Cy.ToString) 'X方向の重心座標, Y方向の重心座標
                sr1.WriteLine(cbdy.bl(m).d.nf)     '背面のコンクリーﾄの計算方法
                sr1.WriteLine(cbdy.bl(m).d.idmy)        'ダミー
                For k = 0 To 3                                     '鋼材の幅
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).d.h(k))       '鋼材の幅
                    Else
                        sr1.Write(cbdy.bl(m).d.h(k).ToString & ",")       '鋼材の幅
                    End If
                Next k
                For k = 0 To 3                                     '鋼材の高さ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).d.b(k))     '鋼材の高さ
                    Else
                        sr1.Write(cbdy.bl(m).d.b(k).ToString & ",")       '鋼材の高さ
                    End If
                Next k
                For k = 0 To 3                                     '鋼材の長さ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).d.l(k))     '鋼材の長さ
                    Else
                        sr1.Write(cbdy.bl(m).d.l(k).ToString & ",")       '鋼材の長さ
                    End If
                Next k
                For k = 0 To 3                                     'ピッチ
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).d.S(k))     'ピッチ
                    Else
                        sr1.Write(cbdy.bl(m).d.S(k).ToString & ",")       'ピッチ
                    End If
                Next k
                For k = 0 To 7                                     'コンクリート形状点のX座標
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.bs(k))           'コンクリート形状点のX座標
                    Else
                        sr1.Write(cbdy.bl(m).d.bs(k).ToString & ",")           'コンクリート形状点のX座標
                    End If
                Next k
                For k = 0 To 7                                     'コンクリート形状点のY座標
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.ls(k))          'コンクリート形状点のY座標
                    Else
                        sr1.Write(cbdy.bl(m).d.ls(k).ToString & ",")          'コンクリート形状点のY座標
                    End If
                Next k

                sr1.WriteLine(cbdy.bl(m).d.nnp)            '中詰土の単位体積重量の選択
                For k = 0 To 7
                    cbdy.bl(m).d.Nnm(k) = Trim(cbdy.bl(m).d.Nnm(k))
                    If cbdy.bl(m).d.Nnm(k) <> "" Then
                        sr1.WriteLine(cbdy.bl(m).d.Nnm(k).ToString)    '中詰土の名称
                    Else
                        sr1.WriteLine("                        ")
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.Nst(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).d.Nst(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.ng3(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).d.ng3(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.ng1(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).d.ng1(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k

                For k = 0 To 7
                    If k = 7 Then
                        sr1.WriteLine(cbdy.bl(m).d.ng2(k))        '土丹相当の場合、0
                    Else
                        sr1.Write(cbdy.bl(m).d.ng2(k).ToString & ",")        '土丹相当の場合、0
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).d.npdmy)         '未使用

                '↓↓2014/01/23修正（H25改造(2)の後追い修正）
                For k = 0 To 73
                    ' A break after every tenth value and after index 73 lays out the 74 values as
                    ' seven lines of ten plus one of four, as openfile reads them for type 5.
                    If k Mod 10 = 9 Or k = 73 Then
                        sr1.WriteLine(cbdy.bl(m).d.xdmy(k))      '作図用最大外形点のX座標
                    Else
                        sr1.Write(cbdy.bl(m).d.xdmy(k).ToString & ",")      '作図用最大外形点のX座標
                    End If
                Next k

                For k = 0 To 73
                    If k Mod 10 = 9 Or k = 73 Then
                        sr1.WriteLine(cbdy.bl(m).d.ydmy(k))      '作図用最大外形点のY座標
                    Else
                        sr1.Write(cbdy.bl(m).d.ydmy(k).ToString & ",")      '作図用最大外形点のY座標
                    End If
                Next k
                '↑↑2014/01/23修正（H25改造(2)の後追い修正）
                sr1.WriteLine(cbdy.bl(m).d.nhdmy)        '未使用

            ElseIf cbdy.bl(m).a.Tp = 8 Then      '遮水矢板鋼管壁
                sr1.WriteLine("0")                    '遮水矢板ダミー
                sr1.WriteLine("0")         '遮水矢板ダミー
                ' Type 8 matches type 4's layout, with ShbNo and RLSw added before the filler
                ' block.
                cbdy.bl(m).e.Nm = Trim(cbdy.bl(m).e.Nm)

                If cbdy.bl(m).e.Nm <> "" Then
                    sr1.WriteLine(cbdy.bl(m).e.Nm.ToString)            'ブロック名
                Else
                    sr1.WriteLine("                ")
                End If

                sr1.WriteLine(cbdy.bl(m).e.Gx)             'X座標
                sr1.WriteLine(cbdy.bl(m).e.Gy)          'Y座標
                sr1.WriteLine(cbdy.bl(m).e.vl)          '長さ
                For k = 0 To 5           ' 単位体積重量
                    If k = 5 Then
                        sr1.WriteLine(cbdy.bl(m).e.wt(k))
                    Else
                        sr1.Write(cbdy.bl(m).e.wt(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).e.bx.ToString & "," & cbdy.bl(m).e.by.ToString) 'X方向の幅 'Y方向の幅
                sr1.WriteLine(cbdy.bl(m).e.Cx.ToString & "," & cbdy.bl(m).e.Cy.ToString) 'X方向の重心座標  'Y方向の重心座標
                sr1.WriteLine(cbdy.bl(m).e.ww)          'ケーソンの幅
                sr1.WriteLine(cbdy.bl(m).e.Bb)          'B型ケーソンの幅
                sr1.WriteLine(cbdy.bl(m).e.Hh)          'B型ケーソンの長さ
                sr1.WriteLine(cbdy.bl(m).e.ll)          'B型ケーソンの奥行き
                For k = 0 To 3       'B型ケーソン中仕切り底版のX座標
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).e.x(k))
                    Else
                        sr1.Write(cbdy.bl(m).e.x(k).ToString & ",")
                    End If
                Next k
                For k = 0 To 3       'B型ケーソン中仕切り底版のY座標
                    If k = 3 Then
                        sr1.WriteLine(cbdy.bl(m).e.y(k))
                    Else
                        sr1.Write(cbdy.bl(m).e.y(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).e.kb)          'B型ケーソン中抜率

                sr1.WriteLine(cbdy.bl(m).e.ShbNo)       '遮水矢板ブロック名
                sr1.WriteLine(cbdy.bl(m).e.RLSw)       '法線の向き

                ' The same 24 filler lines as type 4. The closing line's content differs but it is
                ' still one line, so openfile's skip count still matches.
                For k = 0 To 222         'ダミー
                    If k Mod 10 = 9 Or k = 222 Then
                        sr1.WriteLine("0")
                    Else
                        sr1.Write("0,")
                    End If
                Next k
                sr1.WriteLine("0,0,0")

            Else  '自由地盤
                ' With name "CAL" and cinf.Tp = 1, any type-6 block stops the save. The .MBJ is
                ' left truncated at this slot and sw becomes -1.
                If name = "CAL" Then
                    If cinf.Tp = 1 Then
                        If cbdy.bl(m).a.Tp = 6 Then
                            MsgBox("壁式改良の場合、改良土ブロックの上限・下限は水平にして下さい。", vbMsgBoxSetForeground + vbExclamation, "注意")
                            sr1.Close()
                            sw = -1
                            Exit Sub
                        End If
                    End If
                End If

                sr1.WriteLine("0")                    '遮水矢板ダミー
                sr1.WriteLine("0")         '遮水矢板ダミー
                cbdy.bl(m).b.Nm = Trim(cbdy.bl(m).b.Nm)

                If cbdy.bl(m).b.Nm <> "" Then
                    sr1.WriteLine(cbdy.bl(m).b.Nm.ToString)            'ブロック名
                Else
                    sr1.WriteLine("                ")
                End If

                sr1.WriteLine(cbdy.bl(m).b.Gx)             'X座標
                sr1.WriteLine(cbdy.bl(m).b.Gy)          'Y座標
                sr1.WriteLine(cbdy.bl(m).b.vl)          '長さ
                For k = 0 To 5           ' 単位体積重量
                    If k = 5 Then
                        sr1.WriteLine(cbdy.bl(m).b.wt(k))
                    Else
                        sr1.Write(cbdy.bl(m).b.wt(k).ToString & ",")
                    End If
                Next k
                sr1.WriteLine(cbdy.bl(m).b.bx.ToString & "," & cbdy.bl(m).b.by.ToString) 'X方向の幅 'Y方向の幅
                sr1.WriteLine(cbdy.bl(m).b.Cx.ToString & "," & cbdy.bl(m).b.Cy.ToString) 'X方向の重心座標  'Y方向の重心座標
                sr1.WriteLine(cbdy.bl(m).b.Np)          '頂点数
                sr1.WriteLine(cbdy.bl(m).b.nt)          '領域数
                ' 118 values per axis with breaks after every tenth value and after index 117 give
                ' eleven lines of ten and one of eight.
                For k = 0 To 117        'X座標
                    If k Mod 10 = 9 Or k = 117 Then
                        sr1.WriteLine(cbdy.bl(m).b.x(k))
                    Else
                        sr1.Write(cbdy.bl(m).b.x(k).ToString & ",")
                    End If
                Next k

                For k = 0 To 117      'Y座標
                    If k Mod 10 = 9 Or k = 117 Then
                        sr1.WriteLine(cbdy.bl(m).b.y(k))
                    Else

                        sr1.Write(cbdy.bl(m).b.y(k).ToString & ",")
                    End If
                Next k

                ' One filler line ends each polygon record, matching the final read in openfile's
                ' polygon branch.
                sr1.WriteLine("0,0,0")  'ダミー

            End If
        Next m

        ' All 20 Blk_Name values go on one comma-separated line, the layout openfile reads from
        ' version 6.
        For m = 0 To 19
            If m = 19 Then
                sr1.WriteLine(Blk_Name(m))            '遮水矢板ブロック名
            Else
                sr1.Write(Blk_Name(m).ToString & ",")
            End If
        Next m
        sr1.WriteLine(N_Sh_Blk)          '遮水矢板数

        For n = 0 To N_Sh_Blk - 1
            sr1.WriteLine(Sh_Blk(n).Bn.ToString)   '遮水矢板ブロック名
            sr1.WriteLine(Sh_Blk(n).Tp.ToString)
            ' Sh_Blk values are formatted to three decimals, so, for example, 1.23456 is read back
            ' as 1.235. Shape points and Ps/pe pairs are written from index 1 to match openfile.
            sr1.WriteLine(Format(Sh_Blk(n).Bb, "0.000") & "," & Format(Sh_Blk(n).Hh, "0.000") & "," & Format(Sh_Blk(n).ll, "0.000") & "," & Format(Sh_Blk(n).Vv, "0.000") & "," & Format(Sh_Blk(n).Gx, "0.000") & "," & Format(Sh_Blk(n).Gy, "0.000"))
            sr1.WriteLine(Format(Sh_Blk(n).Nh, "0"))
            For m = 0 To Sh_Blk(n).Nh - 1
                sr1.WriteLine(Format(Sh_Blk(n).shh(m), "0.000") & "," & Format(Sh_Blk(n).sdv(m), "0.000") & "," & Format(Sh_Blk(n).svv(m), "0.000"))
            Next

            sr1.WriteLine(Format(Sh_Blk(n).Np, "0"))
            For m = 1 To Sh_Blk(n).Np
                sr1.WriteLine(Format(Sh_Blk(n).px(m), "0.000") & "," & Format(Sh_Blk(n).py(m), "0.000"))
            Next

            sr1.WriteLine(Format(Sh_Blk(n).nl, "0"))
            For m = 1 To Sh_Blk(n).nl
                sr1.WriteLine(Format(Sh_Blk(n).Ps(m), "0") & "," & Format(Sh_Blk(n).pe(m), "0"))
            Next
        Next

        sr1.Close()          '壁体構成
        ' sw = 0 signals that both files were written completely.
        sw = 0
        Exit Sub
Header1Error:

        ' sr chooses which file name the message reports. sr1 is closed only if it was created.
        If sr = 0 Then
            MsgBox("条件ﾌｧｲﾙ(.MSJ)に書き込み出来ません。", vbExclamation)
        Else
            MsgBox("計算用条件ﾌｧｲﾙ(CDMMJKN)に書き込み出来ません。", vbExclamation)
        End If
        sw = -1
        If sr1 IsNot Nothing Then sr1.Close()
        Exit Sub

Header2Error:

        ' This reports the block file. The condition file has already been written and closed at
        ' this point.
        If sr = 0 Then
            MsgBox("壁体構成ﾌﾞﾛｯｸﾌｧｲﾙ(.MBJ)に書き込み出来ません。", vbExclamation)
        Else
            MsgBox("計算用壁体構成ﾌﾞﾛｯｸﾌｧｲﾙ(CDMMBLK)に書き込み出来ません。", vbExclamation)
        End If
        sw = -1
        sr1.Close()
        Exit Sub
    End Sub

    ''' <summary>
    ''' Returns True when the calculation copies named by fname1 and fname2 differ. It compares
    ''' CDMMJKN.&lt;fname1&gt; with CDMMJKN.&lt;fname2&gt; line by line, then the CDMMBLK pair, and
    ''' stops at the first difference. No error handler is set, so a missing file raises to the
    ''' caller.
    ''' </summary>
    Public Function chk_data(ByVal fname1 As String, ByVal fname2 As String) As Boolean
        Dim fname As String
        Dim sname1 As String
        Dim sname2 As String
        Dim ssw As Boolean

        ' The CDMMJKN/CDMMBLK names are relative, so the directory is switched first. The change
        ' stays in effect afterwards.
        ChDrive(CDMM_PATH)
        ChDir(CDMM_PATH)

        fname = ""

        Dim sr1, sr2 As System.IO.StreamReader
        For n = 0 To 1
            Select Case n
                Case 0
                    fname = "CDMMJKN."
                Case 1
                    fname = "CDMMBLK."
            End Select
            sr1 = My.Computer.FileSystem.OpenTextFileReader(fname & fname1, System.Text.Encoding.GetEncoding("shift_jis"))
            sr2 = My.Computer.FileSystem.OpenTextFileReader(fname & fname2, System.Text.Encoding.GetEncoding("shift_jis"))

            ssw = False
            ' The loop runs only while the first file has more text. If the first file is empty,
            ' the loop never runs and the pair counts as equal whatever the second file holds.
            Do While sr1.Peek() > -1
                sname1 = ""
                sname2 = ""
                sname1 = sr1.ReadLine()
                sname2 = sr2.ReadLine()
                ' After a read, if the first file has ended, the pair matches only when the second
                ' file has also ended and the last lines are equal.
                If sr1.Peek() = -1 Then
                    If sr2.Peek() > -1 Then
                        ssw = True
                        Exit Do
                    Else
                        If StrComp(sname1, sname2) = 0 Then
                            Exit Do
                        Else
                            ssw = True
                            Exit Do
                        End If
                    End If
                End If
                ' This is the mirror check. If the second file ends while the first still has
                ' text, the files differ in length.
                If sr2.Peek() = -1 Then
                    If sr1.Peek() > -1 Then
                        ssw = True
                        Exit Do
                    Else
                        If StrComp(sname1, sname2) = 0 Then
                            Exit Do
                        Else
                            ssw = True
                            Exit Do
                        End If
                    End If
                End If
                If StrComp(sname1, sname2) <> 0 Then
                    ssw = True
                    Exit Do
                End If
            Loop
            sr1.Close()
            sr2.Close()
            ' A difference in the condition-file pair ends the check, so the block-file pair is
            ' compared only when the condition files match.
            If ssw = True Then
                Exit For
            End If
        Next n
        chk_data = ssw
    End Function

End Module
