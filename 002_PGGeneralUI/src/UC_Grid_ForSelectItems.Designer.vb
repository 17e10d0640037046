<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC_Grid_ForSelectItems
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
        Dim JanusColorScheme1 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme2 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme3 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme4 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme5 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme6 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim JanusColorScheme7 As Janus.Windows.Common.JanusColorScheme = New Janus.Windows.Common.JanusColorScheme()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UC_Grid_ForSelectItems))
        Me.VisualStyleManager1 = New Janus.Windows.Common.VisualStyleManager(Me.components)
        Me.imgToolbars = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.GridEX_Source = New Janus.Windows.GridEX.GridEX()
        Me.GridEX_Destination = New Janus.Windows.GridEX.GridEX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BtnRemoveSelectedItem = New DevComponents.DotNetBar.ButtonX()
        Me.BtnAddAllItem = New DevComponents.DotNetBar.ButtonX()
        Me.BtnRemoveAllItem = New DevComponents.DotNetBar.ButtonX()
        Me.BtnAddSelectedItem = New DevComponents.DotNetBar.ButtonX()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.GridEX_Source, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridEX_Destination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'VisualStyleManager1
        '
        JanusColorScheme1.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme1.Name = "Scheme0"
        JanusColorScheme1.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme1.VisualStyle = Janus.Windows.Common.VisualStyle.Default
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
        JanusColorScheme4.VisualStyle = Janus.Windows.Common.VisualStyle.VS2005
        JanusColorScheme5.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme5.Name = "Scheme4"
        JanusColorScheme5.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme5.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme6.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme6.Name = "Scheme5"
        JanusColorScheme6.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme6.VisualStyle = Janus.Windows.Common.VisualStyle.Office2007
        JanusColorScheme7.HighlightTextColor = System.Drawing.SystemColors.HighlightText
        JanusColorScheme7.Name = "Scheme6"
        JanusColorScheme7.OfficeCustomColor = System.Drawing.Color.Empty
        JanusColorScheme7.VisualStyle = Janus.Windows.Common.VisualStyle.Office2010
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme1)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme2)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme3)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme4)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme5)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme6)
        Me.VisualStyleManager1.ColorSchemes.Add(JanusColorScheme7)
        Me.VisualStyleManager1.DefaultColorScheme = "Scheme3"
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
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.GridEX_Source)
        Me.SplitContainer1.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.GridEX_Destination)
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.SplitContainer1.Size = New System.Drawing.Size(779, 404)
        Me.SplitContainer1.SplitterDistance = 360
        Me.SplitContainer1.TabIndex = 41
        '
        'GridEX_Source
        '
        Me.GridEX_Source.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX_Source.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Source.AlternatingColors = True
        Me.GridEX_Source.BuiltInTextsData = resources.GetString("GridEX_Source.BuiltInTextsData")
        Me.GridEX_Source.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridEX_Source.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX_Source.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GridEX_Source.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.GridEX_Source.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.GridEX_Source.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GridEX_Source.GroupByBoxVisible = False
        Me.GridEX_Source.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.GridEX_Source.Location = New System.Drawing.Point(0, 0)
        Me.GridEX_Source.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridEX_Source.Name = "GridEX_Source"
        Me.GridEX_Source.RecordNavigator = True
        Me.GridEX_Source.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.RecordPosition
        Me.GridEX_Source.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Source.Size = New System.Drawing.Size(360, 404)
        Me.GridEX_Source.TabIndex = 0
        Me.GridEX_Source.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Source.TotalRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridEX_Source.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.GridEX_Source.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.GridEX_Source.VisualStyleManager = Me.VisualStyleManager1
        '
        'GridEX_Destination
        '
        Me.GridEX_Destination.AllowEdit = Janus.Windows.GridEX.InheritableBoolean.[False]
        Me.GridEX_Destination.AllowRemoveColumns = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Destination.AlternatingColors = True
        Me.GridEX_Destination.BuiltInTextsData = resources.GetString("GridEX_Destination.BuiltInTextsData")
        Me.GridEX_Destination.Cursor = System.Windows.Forms.Cursors.Hand
        Me.GridEX_Destination.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridEX_Destination.FilterMode = Janus.Windows.GridEX.FilterMode.Automatic
        Me.GridEX_Destination.FilterRowButtonStyle = Janus.Windows.GridEX.FilterRowButtonStyle.ConditionOperatorDropDown
        Me.GridEX_Destination.FilterRowUpdateMode = Janus.Windows.GridEX.FilterRowUpdateMode.WhenValueChanges
        Me.GridEX_Destination.Font = New System.Drawing.Font("B Nazanin", 11.25!, System.Drawing.FontStyle.Bold)
        Me.GridEX_Destination.GroupByBoxVisible = False
        Me.GridEX_Destination.HideSelection = Janus.Windows.GridEX.HideSelection.Highlight
        Me.GridEX_Destination.Location = New System.Drawing.Point(0, 0)
        Me.GridEX_Destination.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.GridEX_Destination.Name = "GridEX_Destination"
        Me.GridEX_Destination.RecordNavigator = True
        Me.GridEX_Destination.RowHeaderContent = Janus.Windows.GridEX.RowHeaderContent.RecordPosition
        Me.GridEX_Destination.RowHeaders = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Destination.Size = New System.Drawing.Size(371, 404)
        Me.GridEX_Destination.TabIndex = 1
        Me.GridEX_Destination.TotalRow = Janus.Windows.GridEX.InheritableBoolean.[True]
        Me.GridEX_Destination.TotalRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.GridEX_Destination.TotalRowPosition = Janus.Windows.GridEX.TotalRowPosition.BottomFixed
        Me.GridEX_Destination.VisualStyle = Janus.Windows.GridEX.VisualStyle.Office2007
        Me.GridEX_Destination.VisualStyleManager = Me.VisualStyleManager1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BtnRemoveSelectedItem)
        Me.Panel1.Controls.Add(Me.BtnAddAllItem)
        Me.Panel1.Controls.Add(Me.BtnRemoveAllItem)
        Me.Panel1.Controls.Add(Me.BtnAddSelectedItem)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel1.Location = New System.Drawing.Point(371, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(44, 404)
        Me.Panel1.TabIndex = 0
        '
        'BtnRemoveSelectedItem
        '
        Me.BtnRemoveSelectedItem.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnRemoveSelectedItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveSelectedItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnRemoveSelectedItem.Image = CType(resources.GetObject("BtnRemoveSelectedItem.Image"), System.Drawing.Image)
        Me.BtnRemoveSelectedItem.Location = New System.Drawing.Point(5, 238)
        Me.BtnRemoveSelectedItem.Name = "BtnRemoveSelectedItem"
        Me.BtnRemoveSelectedItem.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.BtnRemoveSelectedItem.Size = New System.Drawing.Size(35, 19)
        Me.BtnRemoveSelectedItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnRemoveSelectedItem.TabIndex = 3
        Me.BtnRemoveSelectedItem.Tooltip = "حذف تمامی آیتم ها از فهرست انتخاب شده ها"
        '
        'BtnAddAllItem
        '
        Me.BtnAddAllItem.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnAddAllItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddAllItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnAddAllItem.Image = CType(resources.GetObject("BtnAddAllItem.Image"), System.Drawing.Image)
        Me.BtnAddAllItem.Location = New System.Drawing.Point(5, 147)
        Me.BtnAddAllItem.Name = "BtnAddAllItem"
        Me.BtnAddAllItem.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.BtnAddAllItem.Size = New System.Drawing.Size(35, 19)
        Me.BtnAddAllItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnAddAllItem.TabIndex = 0
        Me.BtnAddAllItem.Tooltip = "انتقال تمامی آیتم ها به فهرست انتخاب شده ها"
        '
        'BtnRemoveAllItem
        '
        Me.BtnRemoveAllItem.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnRemoveAllItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnRemoveAllItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnRemoveAllItem.Image = CType(resources.GetObject("BtnRemoveAllItem.Image"), System.Drawing.Image)
        Me.BtnRemoveAllItem.Location = New System.Drawing.Point(5, 217)
        Me.BtnRemoveAllItem.Name = "BtnRemoveAllItem"
        Me.BtnRemoveAllItem.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.BtnRemoveAllItem.Size = New System.Drawing.Size(35, 19)
        Me.BtnRemoveAllItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnRemoveAllItem.TabIndex = 2
        '
        'BtnAddSelectedItem
        '
        Me.BtnAddSelectedItem.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnAddSelectedItem.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAddSelectedItem.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BtnAddSelectedItem.Image = CType(resources.GetObject("BtnAddSelectedItem.Image"), System.Drawing.Image)
        Me.BtnAddSelectedItem.Location = New System.Drawing.Point(5, 168)
        Me.BtnAddSelectedItem.Name = "BtnAddSelectedItem"
        Me.BtnAddSelectedItem.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor(2)
        Me.BtnAddSelectedItem.Size = New System.Drawing.Size(35, 19)
        Me.BtnAddSelectedItem.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BtnAddSelectedItem.TabIndex = 1
        '
        'UC_Grid_ForSelectItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "UC_Grid_ForSelectItems"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Size = New System.Drawing.Size(779, 404)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.GridEX_Source, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridEX_Destination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents imgToolbars As System.Windows.Forms.ImageList
    Public WithEvents VisualStyleManager1 As Janus.Windows.Common.VisualStyleManager
    Public WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Public WithEvents GridEX_Source As Janus.Windows.GridEX.GridEX
    Public WithEvents GridEX_Destination As Janus.Windows.GridEX.GridEX
    Public WithEvents BtnRemoveSelectedItem As DevComponents.DotNetBar.ButtonX
    Public WithEvents BtnAddAllItem As DevComponents.DotNetBar.ButtonX
    Public WithEvents BtnRemoveAllItem As DevComponents.DotNetBar.ButtonX
    Public WithEvents BtnAddSelectedItem As DevComponents.DotNetBar.ButtonX
    Public WithEvents Panel1 As System.Windows.Forms.Panel

End Class
