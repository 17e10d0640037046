Imports Janus.Windows.GridEX

Public Class UC_GridTests
    Implements IDisposable

    ''' <summary>
    ''' The host form is shown so the grid's parts are created and their Visible values can be read;
    ''' WinForms reports a control inside an unshown form as not visible.
    ''' </summary>
    Private ReadOnly Host As New Form
    Private WithEvents Grid As New UC_Grid With {.Dock = DockStyle.Fill}
    ''' <summary>
    ''' Counters bumped by the grid's event handlers below, so a test can check how many times each
    ''' event was raised.
    ''' </summary>
    Private Refreshed, FieldChooserPressed As Integer
    ''' <summary>
    ''' When set, the preview handler throws this fault, letting a test check that the grid reports
    ''' it in a message box.
    ''' </summary>
    Private PreviewFault As Exception

    Public Sub New()
        Dim items As New DataTable()
        items.Columns.Add("ChekedColumn", GetType(Boolean))
        items.Columns.Add("Name", GetType(String))
        items.Columns.Add("Amount", GetType(Decimal))
        items.Rows.Add(True, "Cement", 1200000D)
        ' The ampersand checks that the exported sheet escapes it; the file is parsed later with
        ' XDocument.Load and must read back as "Asphalt & Co".
        items.Rows.Add(False, "Asphalt & Co", 8500000D)
        Grid.MainGrid.DataSource = items
        Host.Controls.Add(Grid)
        Host.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Host.Dispose()
    End Sub

    ''' <summary>
    ''' Finds the toolbar Button whose Tag is the given ButtonItem and clicks it, so each test
    ''' drives the grid through the same controls a user would; First throws if no button carries
    ''' that item.
    ''' </summary>
    Private Sub Click(item As DevComponents.DotNetBar.ButtonItem)
        CType(Grid.ButtonBarGrid.Controls.Cast(Of Control)().First(Function(c) c.Tag Is item), Button).PerformClick()
    End Sub

    Private Sub Grid_OnIsRefreshButtonPressed() Handles Grid.OnIsRefreshButtonPressed
        Refreshed += 1
    End Sub

    Private Sub Grid_OnIsfieldchoicerButtonPressed() Handles Grid.OnIsfieldchoicerButtonPressed
        FieldChooserPressed += 1
    End Sub

    Private Sub Grid_OnIsPreviewButtonPressed() Handles Grid.OnIsPreviewButtonPressed
        If PreviewFault IsNot Nothing Then Throw PreviewFault
    End Sub

    <Fact>
    Public Sub ViewButtonsShowAndHideTheirParts()
        ' Joins five view settings into one string, in this order: group box, filter editor,
        ' filter mode, total row, and whether "ChekedColumn" is visible.
        Dim shown = Function() String.Join(" ", Grid.MainGrid.GroupByBoxVisible, Grid.FilterEditor_main.Visible, Grid.MainGrid.FilterMode,
                                           Grid.MainGrid.TotalRow, Grid.MainGrid.RootTable.Columns("ChekedColumn").Visible)
        Assert.Equal("False False Automatic True True", shown())
        ' Each button toggles its part, so one pass flips all five settings and the second pass
        ' below restores the starting string.
        For Each item In {Grid.ButtonShowGrop, Grid.ButtonShowadvancedfilter, Grid.ButtonShowFilterrow, Grid.ButtonShowTotals, Grid.ButtonShowrowselector}
            Click(item)
        Next
        Assert.Equal("True True None False False", shown())
        For Each item In {Grid.ButtonShowGrop, Grid.ButtonShowadvancedfilter, Grid.ButtonShowFilterrow, Grid.ButtonShowTotals, Grid.ButtonShowrowselector}
            Click(item)
        Next
        Assert.Equal("False False Automatic True True", shown())
    End Sub

    <Fact>
    Public Sub RefreshAndFieldChooserTellTheHost()
        Click(Grid.ButtonRefreshgrid)
        Assert.Equal(1, Refreshed)

        Click(Grid.ButtonShowfieldchoicer)
        Assert.True(Grid.Grid_FieldChooser.Visible)
        ' The chooser lists the columns in table order, "ChekedColumn" included.
        Assert.Equal({"ChekedColumn", "Name", "Amount"}, Grid.Grid_FieldChooser.Items.Cast(Of String)())
        Click(Grid.ButtonShowfieldchoicer)
        Assert.False(Grid.Grid_FieldChooser.Visible)
        ' Two presses raise the event twice, once to open and once to close the chooser.
        Assert.Equal(2, FieldChooserPressed)
    End Sub

    <Fact>
    Public Sub APreviewHandlersFaultIsShownInAMessageBox()
        ' With no fault the preview handler returns quietly and no modal window is shown, so the
        ' count stays 0 until a fault is set.
        Using boxes As New ModalAnswer(DialogResult.OK)
            Click(Grid.ButtonPrintPreview)
            Assert.Equal(0, boxes.Answered)
            PreviewFault = New InvalidOperationException("no printer")
            Click(Grid.ButtonPrintPreview)
            Assert.Equal(1, boxes.Answered)
        End Using
    End Sub

    <Fact>
    Public Sub ExportWritesTheVisibleRowsOnlyWhenAFileIsChosen()
        ' A fresh Guid file name keeps runs from finding a file left by an earlier run.
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".xls")
        Grid.SaveFileDialog1.FileName = file
        ' Cancelling the save dialog must leave no file behind.
        Using dialogs As New ModalAnswer(DialogResult.Cancel)
            Click(Grid.ButtonExport_To_Excel)
        End Using
        Assert.False(IO.File.Exists(file))

        ' This hides "ChekedColumn", so the export below holds only the Name and Amount columns.
        Click(Grid.ButtonShowrowselector)
        Using dialogs As New ModalAnswer(DialogResult.OK)
            ' Debian's Mono 6.8 cannot start a document's program, so opening the file throws here.
            Record.Exception(Sub() Click(Grid.ButtonExport_To_Excel))
        End Using
        Dim sheet = XDocument.Load(file)
        IO.File.Delete(file)
        Dim ss As XNamespace = "urn:schemas-microsoft-com:office:spreadsheet"
        ' One header row and two data rows; the Decimal 1200000D is written without a fractional
        ' part.
        Assert.Equal({"Name Amount", "Cement 1200000", "Asphalt & Co 8500000"},
                     sheet.Descendants(ss + "Row").Select(Function(r) String.Join(" ", r.Elements(ss + "Cell").Select(Function(c) c.Value))))
        ' The last Data cell holds Amount, which must be typed as a number rather than text.
        Assert.Equal("Number", sheet.Descendants(ss + "Data").Last().Attribute(ss + "Type").Value)
    End Sub

    <Fact>
    Public Sub SelectItemsGivesItsHostTwoGridsAndFourButtons()
        ' The picker is docked to fill and brought to the front so it lies over the grid and both
        ' of its grids can report visible.
        Dim picker As New UC_Grid_ForSelectItems With {.Dock = DockStyle.Fill}
        Host.Controls.Add(picker)
        picker.BringToFront()
        Dim pressed As New List(Of String)
        For Each button In {picker.BtnAddSelectedItem, picker.BtnAddAllItem, picker.BtnRemoveSelectedItem, picker.BtnRemoveAllItem}
            ' Records each sender's Name, so the assert checks both the button names and the order
            ' their clicks were handled.
            AddHandler button.Click, Sub(sender, e) pressed.Add(CType(sender, Control).Name)
            button.PerformClick()
        Next
        Assert.Equal({"BtnAddSelectedItem", "BtnAddAllItem", "BtnRemoveSelectedItem", "BtnRemoveAllItem"}, pressed)
        Assert.True(picker.GridEX_Source.Visible AndAlso picker.GridEX_Destination.Visible)
    End Sub
End Class
