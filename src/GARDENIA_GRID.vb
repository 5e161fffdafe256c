''' <summary>
''' The project's grid control with the GARDENIA_ members; its logic is GRID_BASE's. The properties
''' that only the designers set keep their value.
''' </summary>
Public Class GARDENIA_GRID
    Inherits GRID_BASE

    Public Property GARDENIA_RowCount As Short
        Get
            Return DataRows
        End Get
        Set(ByVal value As Short)
            DataRows = value
        End Set
    End Property
    Public Property GARDENIA_LineNoFlag As Boolean
        Get
            Return LineNo
        End Get
        Set(ByVal value As Boolean)
            LineNo = value
            line_number()
        End Set
    End Property
    Public Property GARDENIA_EnterFlg As Boolean
        Get
            Return EnterNext
        End Get
        Set(ByVal value As Boolean)
            EnterNext = value
        End Set
    End Property
    Public Property GARDENIA_CellBackColorNotEdit As Color
        Get
            Return NotEditBack
        End Get
        Set(ByVal value As Color)
            NotEditBack = value
        End Set
    End Property
    Public Property GARDENIA_CellForeColorNotEdit As Color
        Get
            Return NotEditFore
        End Get
        Set(ByVal value As Color)
            NotEditFore = value
        End Set
    End Property
    Public Property GARDENIA_Cell_Col_Flg As Boolean
    Public Property GARDENIA_Cell_EditFlg As Boolean
    Public Property GARDENIA_Cell_MAX_Value As Double
    Public Property GARDENIA_Cell_MIN_Value As Double
    Public Property GARDENIA_CellColorCheckOn As Color
    Public Property GARDENIA_CellPst_ReadOnlyFlg As Boolean
    Public Property GARDENIA_GridName As String
    Public Property GARDENIA_Gyo_CFlg As Boolean
    Public Property GARDENIA_Gyo_Nmax As Short
    Public Property GARDENIA_HelpMsgCtl As Control
    Public Property GARDENIA_HelpMsgFlag As Boolean
    Public Property Gardenia_Img_Click_Flg As Boolean
    Public Property GARDENIA_Img_Enb_Change As Short
    Public Property GARDENIA_KeyCmdDelFlg As Boolean
    Public Property GARDENIA_LeaveEv_Flg As Short
    Public Property GARDENIA_LineMenuFlag As Boolean
    Public Property GARDENIA_ReadOnly_Flg As Boolean
    Public Property GARDENIA_SelectCellColor_Flg As Boolean
    Public Property GARDENIA_Txt_Enb_Change As Short

    Protected Overrides Function LineMenuOn() As Boolean
        Return GARDENIA_LineMenuFlag
    End Function
End Class
