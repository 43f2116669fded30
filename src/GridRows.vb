Imports System.Globalization
Imports System.Web.UI.WebControls

Namespace RPMS
    ''' <summary>
    ''' The row-entry grids of Them.aspx and ThemCP.aspx keep their rows in their controls. To add
    ''' or remove a row, the rows are read into a table (ID, the selected value of each list, the
    ''' text of each box, columns named as the controls), changed, and bound again.
    ''' </summary>
    Public Module GridRows
        Public Function NewTable(lists As String(), boxes As String()) As DataTable
            Dim table As New DataTable()
            For Each name In {"ID"}.Concat(lists).Concat(boxes)
                table.Columns.Add(name)
            Next
            Return table
        End Function

        Public Function Read(grid As GridView, lists As String(), boxes As String()) As DataTable
            Dim table = NewTable(lists, boxes)
            For Each row As GridViewRow In grid.Rows
                Dim values As New List(Of Object) From {row.RowIndex + 1}
                values.AddRange(lists.Select(Function(list) CType(row.FindControl(list), DropDownList).SelectedValue))
                values.AddRange(boxes.Select(Function(box) CType(row.FindControl(box), TextBox).Text.Trim()))
                table.Rows.Add(values.ToArray())
            Next
            Return table
        End Function

        ''' <summary>The row's boxes as whole numbers, or Nothing when one is not such a number.</summary>
        Public Function Numbers(row As DataRow, boxes As String()) As Long()
            Dim values(boxes.Length - 1) As Long
            For i = 0 To boxes.Length - 1
                If Not Long.TryParse(CStr(row(boxes(i))), NumberStyles.None, CultureInfo.InvariantCulture, values(i)) Then Return Nothing
            Next
            Return values
        End Function

        Public Sub Show(grid As GridView, table As DataTable)
            For i = 0 To table.Rows.Count - 1
                table.Rows(i)("ID") = i + 1
            Next
            grid.DataSource = table
            grid.DataBind()
        End Sub

        ''' <summary>
        ''' Called from RowDataBound once the lists have their items: fills the year list (last,
        ''' this and next year) and selects and types the row's values.
        ''' </summary>
        Public Sub Restore(row As GridViewRow, yearList As String, lists As String(), boxes As String())
            Dim years = CType(row.FindControl(yearList), DropDownList)
            For y = Date.Today.Year - 1 To Date.Today.Year + 1
                years.Items.Add(y.ToString())
            Next
            Dim data = CType(row.DataItem, DataRowView)
            For Each list In lists
                Dim control = CType(row.FindControl(list), DropDownList)
                If control.Items.FindByValue(CStr(data(list))) IsNot Nothing Then control.SelectedValue = CStr(data(list))
            Next
            For Each box In boxes
                CType(row.FindControl(box), TextBox).Text = CStr(data(box))
            Next
        End Sub
    End Module
End Namespace
