''' <summary>
''' The logic of the project's grid controls GARDENIA_GRID and AEC_GRID, which differ only in the
''' prefix of their members. The data rows are the first RowCount rows of a grid whose number of
''' rows the dialogs fix.
''' </summary>
Public MustInherit Class GRID_BASE
    Inherits DataGridView

    Protected DataRows As Short                         'データ行数
    Protected LineNo As Boolean                         '行番号表示
    Protected EnterNext As Boolean                      'Enterで次のセルへ
    Protected NotEditBack As Color = Color.LightGray    '編集不可セルの背景色
    Protected NotEditFore As Color = Color.Black        '編集不可セルの文字色
    Private ReadOnly KetaMoji As New Dictionary(Of Integer, KeyValuePair(Of String, Boolean))
    Private ReadOnly CellTVal As New List(Of Object())  '{列, キー列, 値}
    Private Editing As Boolean
    Private MenuRow As Integer
    Protected ReadOnly LineMenu As New ContextMenuStrip

    Public Sub New()
        LineMenu.Items.Add("行の挿入", Nothing, Sub() line_insert(MenuRow))
        LineMenu.Items.Add("行の削除", Nothing, Sub() line_delete(MenuRow))
    End Sub

    ''' <summary>n text columns.</summary>
    Public Sub Set_GridofRowCount_TxtAll(ByVal n As Integer)
        Columns.Clear()
        For i = 0 To n - 1
            Columns.Add(New DataGridViewTextBoxColumn With {.SortMode = DataGridViewColumnSortMode.NotSortable})
        Next
    End Sub

    ''' <summary>Column col becomes a drop-down of the items split by "|".</summary>
    Public Sub Set_GridofCol_ComboBox(ByVal col As Integer, ByVal items As String)
        Dim c As New DataGridViewComboBoxColumn
        c.Items.AddRange(Split(items, "|"))
        Columns.RemoveAt(col)
        Columns.Insert(col, c)
    End Sub

    ''' <summary>A value typed into column col is shown in format; sw False turns it positive.</summary>
    Public Sub Set_KetaMoji(ByVal col As Integer, ByVal format As String, ByVal sw As Boolean)
        KetaMoji(col) = New KeyValuePair(Of String, Boolean)(format, sw)
    End Sub

    ''' <summary>In a row whose column keyCol holds value, the cell in col can't be edited.</summary>
    Public Sub Set_CellTVal(ByVal col As Integer, ByVal keyCol As Integer, ByVal value As String)
        CellTVal.Add(New Object() {col, keyCol, value})
    End Sub

    ''' <summary>Applies the rules of Set_CellTVal to every row as it stands.</summary>
    Public Sub Set_GridofCellEditData()
        For i = 0 To Rows.Count - 1
            cell_edit(i)
        Next
    End Sub

    Private Sub cell_edit(ByVal row As Integer)
        For Each r In CellTVal
            Dim c As DataGridViewCell = Rows(row).Cells(r(0))
            c.ReadOnly = Equals(Rows(row).Cells(r(1)).Value, r(2))
            c.Style.BackColor = If(c.ReadOnly, NotEditBack, Color.Empty)
            c.Style.ForeColor = If(c.ReadOnly, NotEditFore, Color.Empty)
        Next
    End Sub

    Protected Sub line_number()
        If Not LineNo Then Exit Sub
        For i = 0 To Rows.Count - 1
            Rows(i).HeaderCell.Value = CStr(i + 1)
        Next
    End Sub

    ''' <summary>A blank row above row, within the data rows; the rows below move down.</summary>
    Private Sub line_insert(ByVal row As Integer)
        If row >= DataRows Or DataRows >= Rows.Count Then Exit Sub
        For i = DataRows To row + 1 Step -1
            line_copy(i - 1, i)
        Next
        line_copy(-1, row)
        DataRows += 1
    End Sub

    ''' <summary>Deletes a data row; the rows below move up.</summary>
    Private Sub line_delete(ByVal row As Integer)
        If row >= DataRows Then Exit Sub
        For i = row To DataRows - 2
            line_copy(i + 1, i)
        Next
        line_copy(-1, DataRows - 1)
        DataRows -= 1
    End Sub

    ''' <summary>Copies row src over row dst; src -1 blanks it.</summary>
    Private Sub line_copy(ByVal src As Integer, ByVal dst As Integer)
        For j = 0 To ColumnCount - 1
            Rows(dst).Cells(j).Value = If(src < 0, Nothing, Rows(src).Cells(j).Value)
        Next
    End Sub

    Protected Overrides Sub OnCellMouseDown(ByVal e As DataGridViewCellMouseEventArgs)
        If e.Button = MouseButtons.Right AndAlso LineMenuOn() AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < DataRows Then
            MenuRow = e.RowIndex
            LineMenu.Show(Cursor.Position)
        End If
        MyBase.OnCellMouseDown(e)
    End Sub

    Protected MustOverride Function LineMenuOn() As Boolean

    Protected Overrides Sub OnCellBeginEdit(ByVal e As DataGridViewCellCancelEventArgs)
        Editing = True
        MyBase.OnCellBeginEdit(e)
    End Sub

    ''' <summary>A typed number is shown in its column's format before the form's handler runs.</summary>
    Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
        Editing = False
        Dim c As DataGridViewCell = Rows(e.RowIndex).Cells(e.ColumnIndex)
        If KetaMoji.ContainsKey(e.ColumnIndex) AndAlso IsNumeric(c.Value) Then
            Dim v As Double = Val(c.Value)
            If Not KetaMoji(e.ColumnIndex).Value Then v = Math.Abs(v)
            c.Value = Format(v, KetaMoji(e.ColumnIndex).Key)
        End If
        MyBase.OnCellEndEdit(e)
    End Sub

    ''' <summary>
    ''' A value typed below the last data row raises the data row count, and a key cell applies
    ''' its row's edit rules, both before the form's own handler runs.
    ''' </summary>
    Protected Overrides Sub OnCellValueChanged(ByVal e As DataGridViewCellEventArgs)
        If e.RowIndex >= 0 And e.ColumnIndex >= 0 Then
            If Editing AndAlso e.RowIndex >= DataRows AndAlso CStr(Rows(e.RowIndex).Cells(e.ColumnIndex).Value) <> "" Then
                DataRows = e.RowIndex + 1
            End If
            cell_edit(e.RowIndex)
        End If
        MyBase.OnCellValueChanged(e)
    End Sub

    Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
        If EnterNext And keyData = Keys.Enter Then Return ProcessTabKey(Keys.Tab)
        Return MyBase.ProcessDialogKey(keyData)
    End Function

    Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
        If EnterNext And e.KeyData = Keys.Enter Then Return ProcessTabKey(Keys.Tab)
        Return MyBase.ProcessDataGridViewKey(e)
    End Function
End Class
