''' <summary>
''' オプション選択グリッドの共通処理
''' </summary>
''' <remarks>The grid is a checked list: column 0 the check box, column 1 the option ID, column 2 its name.</remarks>
Public Class CommonFunctions

    ''' <summary>チェックされた行のオプションID</summary>
    Public Shared Function GetSelectedOptionBytes(ByVal grid As DataGridView) As Byte()
        ' Ids are collected in grid row order, so the byte order follows the order the rows were
        ' added.
        Dim ids As New List(Of Byte)
        For Each row As DataGridViewRow In grid.Rows
            ' If(value, False) treats a cell with no value as unchecked. The new-row placeholder
            ' is skipped because its cells hold no data.
            If Not row.IsNewRow AndAlso CBool(If(row.Cells(0).Value, False)) Then
                ' CByte throws if the ID cell is not numeric or falls outside 0–255.
                ids.Add(CByte(row.Cells(1).Value))
            End If
        Next
        Return ids.ToArray()
    End Function

End Class

''' <summary>
''' DataGridViewをチェックリストとして使う (列はCommonFunctionsの説明のとおり)
''' </summary>
Public Class CheckedListBox_DataGridView

    ''' <summary>列を作る</summary>
    Public Sub Init(ByVal grid As DataGridView)
        ' Clearing first keeps the columns at indexes 0, 1 and 2. GetSelectedOptionBytes and
        ' AddItem rely on that order.
        grid.Columns.Clear()
        grid.Columns.Add(New DataGridViewCheckBoxColumn() With {.Name = "Check", .HeaderText = "", .Width = 30})
        ' The ID column is hidden, but it still carries the byte that GetSelectedOptionBytes reads
        ' back from column 1.
        grid.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "ID", .HeaderText = "ID", .ReadOnly = True, .Visible = False})
        grid.Columns.Add(New DataGridViewTextBoxColumn() With {.Name = "Name", .HeaderText = "", .ReadOnly = True, .AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
        ' With adding disabled, no blank new row appears, so only rows added through AddItem are
        ' listed.
        grid.AllowUserToAddRows = False
        grid.RowHeadersVisible = False
    End Sub

    ''' <summary>項目を1行追加する</summary>
    Public Sub AddItem(ByVal grid As DataGridView, ByVal id As Byte, ByVal name As String, Optional ByVal checked As Boolean = False)
        ' Values fill cells in column order, so the argument order checked, id, name must match
        ' the column order set up in Init.
        grid.Rows.Add(checked, id, name)
    End Sub

End Class
