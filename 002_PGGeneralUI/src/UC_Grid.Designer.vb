<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_Grid
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC_Grid))
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme2 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme3 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme4 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme5 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme6 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme7 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Me.GridEX_Main = New Janus.Windows.GridEX.GridEX()
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.FilterEditor_main = New Janus.Windows.FilterEditor.FilterEditor()
        Me.imgToolbars = New System.Windows.Forms.ImageList(Me.components)
        Me.CommandGridOptions = New DevComponents.DotNetBar.Command(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.GridEXExporter1 = New Janus.Windows.GridEX.Export.GridEXExporter(Me.components)
        Me.GridEXPrintDocument1 = New Janus.Windows.GridEX.GridEXPrintDocument()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonRefresh = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowGroup = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowFilter = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowFilterPanel = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowTotal = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowSelectedRow = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem3 = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowSelectColumn = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonPreview = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonExportExcel = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonBarGrid = New DevComponents.DotNetBar.Bar()
        Me.ItemContainerButtonBarGrid = New DevComponents.DotNetBar.ItemContainer()
        Me.ButtonRefreshgrid = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowGrop = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowFilterrow = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowadvancedfilter = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowTotals = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowrowselector = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonShowfieldchoicer = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonPrintPreview = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonExport_To_Excel = New DevComponents.DotNetBar.ButtonItem()
        Me.Grid_FieldChooser = New Janus.Windows.GridEX.GridEXFieldChooserControl()
        CType(Me.GridEX_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ButtonBarGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GridEX_Main
        '
        Me.GridEX_Main.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX_Main.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Main.AlternatingColors = True
        Me.GridEX_Main.BuiltInTextsData = resources.GetString("GridEX_Main.BuiltInTextsData")
        Me.GridEX_Main.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridEX_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX_Main.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GridEX_Main.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.DropDown
        Me.GridEX_Main.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.GridEX_Main.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GridEX_Main.GroupByBoxVisible = False
        Me.GridEX_Main.Location = New System.Drawing.Point(0, 51)
        Me.GridEX_Main.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridEX_Main.Name = "GridEX_Main"
        Me.GridEX_Main.RecordNavigator = True
        Me.GridEX_Main.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.CurrentRecord
        Me.GridEX_Main.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Main.Size = New System.Drawing.Size(850, 390)
        Me.GridEX_Main.TabIndex = 28
        Me.GridEX_Main.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Main.TotalRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridEX_Main.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.GridEX_Main.UseGroupRowSelector = True
        Me.GridEX_Main.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2010
        Me.GridEX_Main.VisualStyleManager = Me.VisualStyleManager1
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Standard
        JanusColorScheme2.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme2.Name = "Scheme1"
        JanusColorScheme2.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme3.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme3.Name = "Scheme2"
        JanusColorScheme3.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme3.VisualStyle = Janus.Windows.Common.VisualStyle.Office2003
        JanusColorScheme4.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme4.Name = "Scheme3"
        JanusColorScheme4.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme4.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme5.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme5.Name = "Scheme4"
        JanusColorScheme5.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme5.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        JanusColorScheme6.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme6.Name = "Scheme5"
        JanusColorScheme6.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme6.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        JanusColorScheme7.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme7.Name = "Scheme6"
        JanusColorScheme7.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme7.VisualStyle = Janus.Windows.Common.VisualStyle.Windows7
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme2)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme3)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme4)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme5)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme6)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme7)
        Me.VisualStyleManager1.DefaultColorScheme = "Scheme3"
        '
        'FilterEditor_main
        '
        Me.FilterEditor_main.AllowFilterByFieldValue = True
        Me.FilterEditor_main.AutoApply = True
        Me.FilterEditor_main.AutomaticHeightResize = True
        Me.FilterEditor_main.BackColor = System.Drawing.Color.Transparent
        Me.FilterEditor_main.BuiltInTextsData = resources.GetString("FilterEditor_main.BuiltInTextsData")
        Me.FilterEditor_main.Dock = System.Windows.Forms.DockStyle.Top
        Me.FilterEditor_main.Font = New System.Drawing.Font("B Nazanin", 9.75!, System.Drawing.FontStyle.Bold)
        Me.FilterEditor_main.InnerAreaStyle = Janus.Windows.UI.Dock.PanelInnerAreaStyle.Flat
        Me.FilterEditor_main.Location = New System.Drawing.Point(0, 0)
        Me.FilterEditor_main.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.FilterEditor_main.MinSize = New System.Drawing.Size(16, 51)
        Me.FilterEditor_main.Name = "FilterEditor_main"
        Me.FilterEditor_main.ScrollMode = Janus.Windows.UI.Dock.ScrollMode.Smooth
        Me.FilterEditor_main.ScrollStep = 15
        Me.FilterEditor_main.Size = New System.Drawing.Size(850, 51)
        Me.FilterEditor_main.SourceControl = Me.GridEX_Main
        Me.FilterEditor_main.Visible = False
        Me.FilterEditor_main.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        '
        'imgToolbars
        '
        Me.imgToolbars.ImageStream = CType(resources.GetObject("imgToolbars.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgToolbars.TransparentColor = System.Drawing.Color.Transparent
        Me.imgToolbars.Images.SetKeyName(0, "data-sort-icon.png")
        Me.imgToolbars.Images.SetKeyName(1, "Export_To_ExcelLargeImage.png")
        Me.imgToolbars.Images.SetKeyName(2, "Fatcow-Farm-Fresh-Filter.ico")
        Me.imgToolbars.Images.SetKeyName(3, "Fatcow-Farm-Fresh-Filter-add.ico")
        Me.imgToolbars.Images.SetKeyName(4, "application_view_columns.png")
        Me.imgToolbars.Images.SetKeyName(5, "Fatcow-Farm-Fresh-Sum.ico")
        Me.imgToolbars.Images.SetKeyName(6, "printer.png")
        Me.imgToolbars.Images.SetKeyName(7, "form_input_checkbox.png")
        Me.imgToolbars.Images.SetKeyName(8, "arrow_refresh.png")
        Me.imgToolbars.Images.SetKeyName(9, "refresh.png")
        Me.imgToolbars.Images.SetKeyName(10, "add_page.png")
        Me.imgToolbars.Images.SetKeyName(11, "delete_page.png")
        '
        'CommandGridOptions
        '
        Me.CommandGridOptions.Name = "CommandGridOptions"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Title = "محل ذخیره سازی فایل "
        '
        'GridEXExporter1
        '
        Me.GridEXExporter1.GridEX = Me.GridEX_Main
        '
        'GridEXPrintDocument1
        '
        Me.GridEXPrintDocument1.FitColumns = Janus.Windows.GridEX.FitColumnsMode.SizingColumns
        Me.GridEXPrintDocument1.FooterDistance = 1
        Me.GridEXPrintDocument1.GridEX = Me.GridEX_Main
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonRefresh, Me.ButtonShowGroup, Me.ButtonShowFilter, Me.ButtonShowFilterPanel, Me.ButtonShowTotal, Me.ButtonShowSelectedRow, Me.ButtonItem3, Me.ButtonShowSelectColumn, Me.ButtonPreview, Me.ButtonExportExcel})
        Me.ItemContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonRefresh
        '
        Me.ButtonRefresh.BeginGroup = True
        Me.ButtonRefresh.Command = Me.CommandGridOptions
        Me.ButtonRefresh.CommandParameter = "refreshgrid"
        Me.ButtonRefresh.Name = "ButtonRefresh"
        '
        'ButtonShowGroup
        '
        Me.ButtonShowGroup.AutoCheckOnClick = True
        Me.ButtonShowGroup.BeginGroup = True
        Me.ButtonShowGroup.Command = Me.CommandGridOptions
        Me.ButtonShowGroup.CommandParameter = "ShowGrop"
        Me.ButtonShowGroup.Name = "ButtonShowGroup"
        '
        'ButtonShowFilter
        '
        Me.ButtonShowFilter.AutoCheckOnClick = True
        Me.ButtonShowFilter.BeginGroup = True
        Me.ButtonShowFilter.Checked = True
        Me.ButtonShowFilter.Command = Me.CommandGridOptions
        Me.ButtonShowFilter.CommandParameter = "ShowFilterrow"
        Me.ButtonShowFilter.Name = "ButtonShowFilter"
        '
        'ButtonShowFilterPanel
        '
        Me.ButtonShowFilterPanel.AutoCheckOnClick = True
        Me.ButtonShowFilterPanel.BeginGroup = True
        Me.ButtonShowFilterPanel.Command = Me.CommandGridOptions
        Me.ButtonShowFilterPanel.CommandParameter = "Showadvancedfilter"
        Me.ButtonShowFilterPanel.Name = "ButtonShowFilterPanel"
        '
        'ButtonShowTotal
        '
        Me.ButtonShowTotal.AutoCheckOnClick = True
        Me.ButtonShowTotal.BeginGroup = True
        Me.ButtonShowTotal.Checked = True
        Me.ButtonShowTotal.Command = Me.CommandGridOptions
        Me.ButtonShowTotal.CommandParameter = "showtotal"
        Me.ButtonShowTotal.Name = "ButtonShowTotal"
        '
        'ButtonShowSelectedRow
        '
        Me.ButtonShowSelectedRow.AutoCheckOnClick = True
        Me.ButtonShowSelectedRow.BeginGroup = True
        Me.ButtonShowSelectedRow.Command = Me.CommandGridOptions
        Me.ButtonShowSelectedRow.CommandParameter = "showrowselector"
        Me.ButtonShowSelectedRow.Name = "ButtonShowSelectedRow"
        '
        'ButtonItem3
        '
        Me.ButtonItem3.Name = "ButtonItem3"
        Me.ButtonItem3.Text = "ButtonItem3"
        '
        'ButtonShowSelectColumn
        '
        Me.ButtonShowSelectColumn.AutoCheckOnClick = True
        Me.ButtonShowSelectColumn.BeginGroup = True
        Me.ButtonShowSelectColumn.Command = Me.CommandGridOptions
        Me.ButtonShowSelectColumn.CommandParameter = "showfieldchoicer"
        Me.ButtonShowSelectColumn.Name = "ButtonShowSelectColumn"
        '
        'ButtonPreview
        '
        Me.ButtonPreview.BeginGroup = True
        Me.ButtonPreview.Command = Me.CommandGridOptions
        Me.ButtonPreview.CommandParameter = "btn_Preview"
        Me.ButtonPreview.Name = "ButtonPreview"
        Me.ButtonPreview.Text = "print"
        '
        'ButtonExportExcel
        '
        Me.ButtonExportExcel.BeginGroup = True
        Me.ButtonExportExcel.Command = Me.CommandGridOptions
        Me.ButtonExportExcel.CommandParameter = "btnCmd_Export_To_Excel"
        Me.ButtonExportExcel.Name = "ButtonExportExcel"
        Me.ButtonExportExcel.Text = "خروجی اکسل"
        '
        'ButtonBarGrid
        '
        Me.ButtonBarGrid.AntiAlias = True
        Me.ButtonBarGrid.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonBarGrid.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.ButtonBarGrid.Images = Me.imgToolbars
        Me.ButtonBarGrid.IsMaximized = False
        Me.ButtonBarGrid.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ItemContainerButtonBarGrid})
        Me.ButtonBarGrid.Location = New System.Drawing.Point(0, 441)
        Me.ButtonBarGrid.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ButtonBarGrid.Name = "ButtonBarGrid"
        Me.ButtonBarGrid.Size = New System.Drawing.Size(850, 41)
        Me.ButtonBarGrid.Stretch = True
        Me.ButtonBarGrid.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonBarGrid.TabIndex = 32
        Me.ButtonBarGrid.TabStop = False
        Me.ButtonBarGrid.Text = "Bar1"
        '
        'ItemContainerButtonBarGrid
        '
        Me.ItemContainerButtonBarGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainerButtonBarGrid.Name = "ItemContainerButtonBarGrid"
        Me.ItemContainerButtonBarGrid.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonRefreshgrid, Me.ButtonShowGrop, Me.ButtonShowFilterrow, Me.ButtonShowadvancedfilter, Me.ButtonShowTotals, Me.ButtonShowrowselector, Me.ButtonShowfieldchoicer, Me.ButtonPrintPreview, Me.ButtonExport_To_Excel})
        Me.ItemContainerButtonBarGrid.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainerButtonBarGrid.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonRefreshgrid
        '
        Me.ButtonRefreshgrid.BeginGroup = True
        Me.ButtonRefreshgrid.Command = Me.CommandGridOptions
        Me.ButtonRefreshgrid.CommandParameter = "refreshgrid"
        Me.ButtonRefreshgrid.ImageIndex = 9
        Me.ButtonRefreshgrid.Name = "ButtonRefreshgrid"
        '
        'ButtonShowGrop
        '
        Me.ButtonShowGrop.AutoCheckOnClick = True
        Me.ButtonShowGrop.BeginGroup = True
        Me.ButtonShowGrop.Command = Me.CommandGridOptions
        Me.ButtonShowGrop.CommandParameter = "ShowGrop"
        Me.ButtonShowGrop.ImageIndex = 0
        Me.ButtonShowGrop.Name = "ButtonShowGrop"
        '
        'ButtonShowFilterrow
        '
        Me.ButtonShowFilterrow.AutoCheckOnClick = True
        Me.ButtonShowFilterrow.BeginGroup = True
        Me.ButtonShowFilterrow.Checked = True
        Me.ButtonShowFilterrow.Command = Me.CommandGridOptions
        Me.ButtonShowFilterrow.CommandParameter = "ShowFilterrow"
        Me.ButtonShowFilterrow.ImageIndex = 2
        Me.ButtonShowFilterrow.Name = "ButtonShowFilterrow"
        '
        'ButtonShowadvancedfilter
        '
        Me.ButtonShowadvancedfilter.AutoCheckOnClick = True
        Me.ButtonShowadvancedfilter.BeginGroup = True
        Me.ButtonShowadvancedfilter.Command = Me.CommandGridOptions
        Me.ButtonShowadvancedfilter.CommandParameter = "Showadvancedfilter"
        Me.ButtonShowadvancedfilter.ImageIndex = 3
        Me.ButtonShowadvancedfilter.Name = "ButtonShowadvancedfilter"
        '
        'ButtonShowTotals
        '
        Me.ButtonShowTotals.AutoCheckOnClick = True
        Me.ButtonShowTotals.BeginGroup = True
        Me.ButtonShowTotals.Checked = True
        Me.ButtonShowTotals.Command = Me.CommandGridOptions
        Me.ButtonShowTotals.CommandParameter = "showtotal"
        Me.ButtonShowTotals.ImageIndex = 5
        Me.ButtonShowTotals.Name = "ButtonShowTotals"
        '
        'ButtonShowrowselector
        '
        Me.ButtonShowrowselector.AutoCheckOnClick = True
        Me.ButtonShowrowselector.BeginGroup = True
        Me.ButtonShowrowselector.Command = Me.CommandGridOptions
        Me.ButtonShowrowselector.CommandParameter = "showrowselector"
        Me.ButtonShowrowselector.ImageIndex = 7
        Me.ButtonShowrowselector.Name = "ButtonShowrowselector"
        '
        'ButtonShowfieldchoicer
        '
        Me.ButtonShowfieldchoicer.AutoCheckOnClick = True
        Me.ButtonShowfieldchoicer.Command = Me.CommandGridOptions
        Me.ButtonShowfieldchoicer.CommandParameter = "showfieldchoicer"
        Me.ButtonShowfieldchoicer.ImageIndex = 4
        Me.ButtonShowfieldchoicer.Name = "ButtonShowfieldchoicer"
        Me.ButtonShowfieldchoicer.Text = "ButtonItem3"
        '
        'ButtonPrintPreview
        '
        Me.ButtonPrintPreview.BeginGroup = True
        Me.ButtonPrintPreview.Command = Me.CommandGridOptions
        Me.ButtonPrintPreview.CommandParameter = "btn_Preview"
        Me.ButtonPrintPreview.ImageIndex = 6
        Me.ButtonPrintPreview.Name = "ButtonPrintPreview"
        Me.ButtonPrintPreview.Text = "print"
        '
        'ButtonExport_To_Excel
        '
        Me.ButtonExport_To_Excel.BeginGroup = True
        Me.ButtonExport_To_Excel.Command = Me.CommandGridOptions
        Me.ButtonExport_To_Excel.CommandParameter = "btnCmd_Export_To_Excel"
        Me.ButtonExport_To_Excel.ImageIndex = 1
        Me.ButtonExport_To_Excel.Name = "ButtonExport_To_Excel"
        Me.ButtonExport_To_Excel.Text = "خروجی اکسل"
        '
        'Grid_FieldChooser
        '
        Me.Grid_FieldChooser.Font = New System.Drawing.Font("B Nazanin", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.Grid_FieldChooser.GridEX = Me.GridEX_Main
        Me.Grid_FieldChooser.Location = New System.Drawing.Point(630, 112)
        Me.Grid_FieldChooser.Name = "Grid_FieldChooser"
        Me.Grid_FieldChooser.Size = New System.Drawing.Size(166, 259)
        Me.Grid_FieldChooser.TabIndex = 34
        Me.Grid_FieldChooser.Text = "انتخابگر ستون"
        Me.Grid_FieldChooser.Visible = False
        '
        'UC_Grid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Grid_FieldChooser)
        Me.Controls.Add(Me.GridEX_Main)
        Me.Controls.Add(Me.ButtonBarGrid)
        Me.Controls.Add(Me.FilterEditor_main)
        Me.Name = "UC_Grid"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(850, 482)
        CType(Me.GridEX_Main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ButtonBarGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents GridEX_Main As Janus.Windows.GridEX.GridEX
    Public WithEvents FilterEditor_main As Janus.Windows.FilterEditor.FilterEditor
    Public WithEvents imgToolbars As System.Windows.Forms.ImageList
    Public WithEvents GridEXPrintDocument1 As Janus.Windows.GridEX.GridEXPrintDocument
    Public WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Public WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Public WithEvents GridEXExporter1 As Janus.Windows.GridEX.Export.GridEXExporter
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonRefresh As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowGroup As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowFilter As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowFilterPanel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowTotal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowSelectedRow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonShowSelectColumn As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonPreview As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonExportExcel As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonBarGrid As DevComponents.DotNetBar.Bar
    Public WithEvents ItemContainerButtonBarGrid As DevComponents.DotNetBar.ItemContainer
    Public WithEvents ButtonRefreshgrid As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowGrop As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowFilterrow As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowadvancedfilter As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowTotals As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowrowselector As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonShowfieldchoicer As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonPrintPreview As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ButtonExport_To_Excel As DevComponents.DotNetBar.ButtonItem
    Protected WithEvents CommandGridOptions As DevComponents.DotNetBar.Command
    Public WithEvents Grid_FieldChooser As Janus.Windows.GridEX.GridEXFieldChooserControl

End Class
