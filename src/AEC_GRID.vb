''' <summary>
''' The project's grid control with the AEC_ members; its logic is GRID_BASE's. The properties
''' that only the designers set keep their value.
''' </summary>
Public Class AEC_GRID
    Inherits GRID_BASE

    ''' <summary>
    ''' AEC_RowCount reads and writes GRID_BASE's DataRows, the number of leading rows that hold
    ''' data. Row insert, row delete and typing below the last data row change that same field, so
    ''' the value can move without this setter being called.
    ''' </summary>
    Public Property AEC_RowCount As Short
        Get
            Return DataRows
        End Get
        Set(ByVal value As Short)
            DataRows = value
        End Set
    End Property
    ''' <summary>
    ''' Setting the flag renumbers the row headers at once through line_number. Turning it off
    ''' leaves the numbers already shown, because line_number exits while LineNo is False.
    ''' </summary>
    Public Property AEC_LineNoFlag As Boolean
        Get
            Return LineNo
        End Get
        Set(ByVal value As Boolean)
            LineNo = value
            line_number()
        End Set
    End Property
    ''' <summary>
    ''' When on, both key hooks in GRID_BASE turn Enter into Tab, so the cursor moves to the next
    ''' cell.
    ''' </summary>
    Public Property AEC_EnterFlg As Boolean
        Get
            Return EnterNext
        End Get
        Set(ByVal value As Boolean)
            EnterNext = value
        End Set
    End Property
    Public Property AEC_CellBackColorNotEdit As Color
        Get
            Return NotEditBack
        End Get
        Set(ByVal value As Color)
            NotEditBack = value
        End Set
    End Property
    Public Property AEC_CellForeColorNotEdit As Color
        Get
            Return NotEditFore
        End Get
        Set(ByVal value As Color)
            NotEditFore = value
        End Set
    End Property
    ''' <summary>
    ''' These auto-properties only store the value given to them. Of this group, only
    ''' AEC_LineMenuFlag is read by code in this class.
    ''' </summary>
    Public Property AEC_Cell_Col_Flg As Boolean
    Public Property AEC_Cell_EditFlg As Boolean
    Public Property AEC_Cell_MAX_Value As Double
    Public Property AEC_Cell_MIN_Value As Double
    Public Property AEC_CellColorCheckOn As Color
    Public Property AEC_CellPst_ReadOnlyFlg As Boolean
    Public Property AEC_GridName As String
    Public Property AEC_Gyo_CFlg As Boolean
    Public Property AEC_Gyo_Nmax As Short
    Public Property AEC_HelpMsgCtl As Control
    Public Property AEC_HelpMsgFlag As Boolean
    Public Property Aec_Img_Click_Flg As Boolean
    Public Property AEC_Img_Enb_Change As Short
    Public Property AEC_KeyCmdDelFlg As Boolean
    Public Property AEC_LeaveEv_Flg As Short
    Public Property AEC_LineMenuFlag As Boolean
    Public Property AEC_ReadOnly_Flg As Boolean
    Public Property AEC_SelectCellColor_Flg As Boolean
    Public Property AEC_Txt_Enb_Change As Short

    ''' <summary>
    ''' GRID_BASE opens the right-click insert/delete menu only while this returns True, and only
    ''' over a row below DataRows.
    ''' </summary>
    Protected Overrides Function LineMenuOn() As Boolean
        Return AEC_LineMenuFlag
    End Function
End Class
