''' <summary>
''' The main window: the section picture pic_gm and the menus that open the dialogs, read and
''' write the data files and start the calculation.
''' </summary>
Public Class Form1
    Private sel_no As Integer = -1          '選択中のブロック番号
    Private key_sw As Integer = 0           'キー点表示 0:なし 1:あり

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CDMM_PATH = My.Application.Info.DirectoryPath
        Path_Exe = My.Application.Info.DirectoryPath
        Call init_data()
        Expiry = New AECLicense2.FrmExpiry
        zx_bas = pic_gm.Width
        zy_bas = pic_gm.Height
        Call blk_check()
        pic_gm_Paint()
    End Sub

    ''' <summary>
    ''' Gives every module structure its arrays and sets the defaults of input_data.
    ''' </summary>
    Private Sub init_data()
        Dim i As Integer
        cinf.Init()
        cork.Init()
        csnd.Init()
        cken.Init()
        cthk.Init()
        cjsk.Init()
        cbdy.Init()
        csp.Init()
        ccst.Init()
        For i = 0 To 2
            d_pnt(i).Init()
            cgai(i).Init()
            cdjk(i).Init()
        Next
        For i = 0 To 20
            Sh_Blk(i).Init()
        Next
        minf.Init()
        mcnt.Init()
        msaf.Init()
        mjsk.Init()
        mdat.Init()
        mmkj.Init()
        msp.Init()
        NamiA.Init()
        NamiB.Init()
        Mrds.Init()
        For i = 0 To 15
            mken(i).Init()
            NamiC(i).Init()
        Next
        For i = 0 To M_JSK
            mjib(i).Init()
        Next
        Call input_data()
        sel_no = -1
        key_sw = 0
    End Sub

    ''' <summary>
    ''' Draws the section into pic_gm's image, so it also works while the window is hidden.
    ''' </summary>
    Public Sub pic_gm_Paint()
        Dim i As Integer
        If pic_gm.Width < 1 Or pic_gm.Height < 1 Then Exit Sub
        Dim bmp As New Bitmap(pic_gm.Width, pic_gm.Height)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Color.Black)
        For i = 0 To 19
            If i = sel_no Then
                blk_dsp(g, i, 1)
            Else
                blk_dsp(g, i, 0)
            End If
        Next
        heki_dsp(g)
        '地表面
        If cthk.tk = 1 And Tkjs > 1 Then
            Dim pt(Tkjs - 1) As Point
            For i = 0 To Tkjs - 1
                pt(i) = New Point(Fix((Tkj(i).tihyo_x - x_min) * D_scl), Fix((y_max - Tkj(i).tihyo_y) * D_scl))
            Next
            g.DrawLines(Pens.Orange, pt)
        End If
        line_p_disp(g)
        knt_dtpnt_disp(g, 1)
        knt_disp(g)
        rwl_disp(g)
        If key_sw = 1 Then point_mark(g, 1)
        g.Dispose()
        Dim old As Image = pic_gm.Image
        pic_gm.Image = bmp
        If old IsNot Nothing Then old.Dispose()
    End Sub

    Private Sub pic_gm_Resize(sender As Object, e As EventArgs) Handles pic_gm.Resize
        If cbdy.bl Is Nothing Then Exit Sub
        zx_bas = pic_gm.Width
        zy_bas = pic_gm.Height
        Call blk_check()
        pic_gm_Paint()
    End Sub
End Class
