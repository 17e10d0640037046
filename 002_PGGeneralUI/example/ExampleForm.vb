''' <summary>
''' A host of the library's grids: a UC_Grid over a small table with a "ChekedColumn", which it
''' reloads on refresh and previews on print, and a UC_Grid_ForSelectItems with rows to choose from.
''' </summary>
Public Class ExampleForm
    Inherits Form

    Private WithEvents Grid As New UC_Grid With {.Dock = DockStyle.Top}
    Private ReadOnly SelectItems As New UC_Grid_ForSelectItems With {.Dock = DockStyle.Fill}

    Public Shared Sub Main()
        Application.Run(New ExampleForm())
    End Sub

    Public Sub New()
        Text = "PGGeneralUI"
        ClientSize = New Drawing.Size(850, 800)
        Controls.Add(SelectItems)
        Controls.Add(Grid)
        Grid.MainGrid.DataSource = Items()
        SelectItems.GridEX_Source.DataSource = Items()
    End Sub

    Private Shared Function Items() As DataTable
        Dim table As New DataTable()
        table.Columns.Add("ChekedColumn", GetType(Boolean))
        table.Columns.Add("Code", GetType(Integer))
        table.Columns.Add("Name", GetType(String))
        table.Columns.Add("Amount", GetType(Decimal))
        table.Rows.Add(False, 101, "Cement", 1200000D)
        table.Rows.Add(True, 102, "Asphalt", 8500000D)
        table.Rows.Add(False, 103, "Water pipes", 640000D)
        Return table
    End Function

    Private Sub Grid_OnIsRefreshButtonPressed() Handles Grid.OnIsRefreshButtonPressed
        Grid.MainGrid.DataSource = Items()
    End Sub

    Private Sub Grid_OnIsPreviewButtonPressed() Handles Grid.OnIsPreviewButtonPressed
        Using preview As New PrintPreviewDialog With {.Document = Grid.GridEXPrintDocument1}
            preview.ShowDialog(Me)
        End Using
    End Sub
End Class
