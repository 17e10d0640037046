namespace SelleLio.UserInterFace
{
    partial class UIConsigneeList
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            Janus.Windows.GridEX.GridEXLayout GridEX_Main_DesignTimeLayout = new Janus.Windows.GridEX.GridEXLayout();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UIConsigneeList));
            this.itemContainer1 = new DevComponents.DotNetBar.ItemContainer();
            this.circularProgressItem1 = new DevComponents.DotNetBar.CircularProgressItem();
            this.circularProgress1 = new DevComponents.DotNetBar.CircularProgressItem();
            ((System.ComponentModel.ISupportInitialize)(this.GridEX_Main)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.ButtonBarGrid)).BeginInit();
            this.SuspendLayout();
            // 
            // GridEX_Main
            // 
            GridEX_Main_DesignTimeLayout.LayoutString = resources.GetString("GridEX_Main_DesignTimeLayout.LayoutString");
            this.GridEX_Main.DesignTimeLayout = GridEX_Main_DesignTimeLayout;
            this.GridEX_Main.TotalRowFormatStyle.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(192)))), ((int)(((byte)(255)))), ((int)(((byte)(192)))));
            // 
            // imgToolbars
            // 
            this.imgToolbars.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("imgToolbars.ImageStream")));
            this.imgToolbars.Images.SetKeyName(0, "data-sort-icon.png");
            this.imgToolbars.Images.SetKeyName(1, "Export_To_ExcelLargeImage.png");
            this.imgToolbars.Images.SetKeyName(2, "Fatcow-Farm-Fresh-Filter.ico");
            this.imgToolbars.Images.SetKeyName(3, "Fatcow-Farm-Fresh-Filter-add.ico");
            this.imgToolbars.Images.SetKeyName(4, "application_view_columns.png");
            this.imgToolbars.Images.SetKeyName(5, "Fatcow-Farm-Fresh-Sum.ico");
            this.imgToolbars.Images.SetKeyName(6, "printer.png");
            this.imgToolbars.Images.SetKeyName(7, "form_input_checkbox.png");
            this.imgToolbars.Images.SetKeyName(8, "arrow_refresh.png");
            this.imgToolbars.Images.SetKeyName(9, "refresh.png");
            this.imgToolbars.Images.SetKeyName(10, "add_page.png");
            this.imgToolbars.Images.SetKeyName(11, "delete_page.png");
            // 
            // ButtonBarGrid
            // 
            this.ButtonBarGrid.Items.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.itemContainer1});
            // 
            // ItemContainerButtonBarGrid
            // 
            this.ItemContainerButtonBarGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainerButtonBarGrid.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainerButtonBarGrid.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // ButtonRefreshgrid
            // 
            this.ButtonRefreshgrid.Click += new System.EventHandler(this.ButtonRefreshgrid_Click);
            // 
            // Grid_FieldChooser
            // 
            this.Grid_FieldChooser.Location = new System.Drawing.Point(651, 72);
            // 
            // itemContainer1
            // 
            this.itemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.HorizontalItemAlignment = DevComponents.DotNetBar.eHorizontalItemsAlignment.Center;
            this.itemContainer1.Name = "itemContainer1";
            this.itemContainer1.SubItems.AddRange(new DevComponents.DotNetBar.BaseItem[] {
            this.circularProgressItem1,
            this.circularProgress1});
            this.itemContainer1.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.itemContainer1.VerticalItemAlignment = DevComponents.DotNetBar.eVerticalItemsAlignment.Middle;
            // 
            // circularProgressItem1
            // 
            this.circularProgressItem1.Name = "circularProgressItem1";
            this.circularProgressItem1.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut;
            this.circularProgressItem1.ProgressColor = System.Drawing.SystemColors.HotTrack;
            this.circularProgressItem1.Value = 60;
            this.circularProgressItem1.Visible = false;
            // 
            // circularProgress1
            // 
            this.circularProgress1.Name = "circularProgress1";
            this.circularProgress1.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Dot;
            // 
            // UIConsigneeList
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.Name = "UIConsigneeList";
            ((System.ComponentModel.ISupportInitialize)(this.GridEX_Main)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ButtonBarGrid)).EndInit();
            this.ResumeLayout(false);

        }

        private DevComponents.DotNetBar.ItemContainer itemContainer1;
        private DevComponents.DotNetBar.CircularProgressItem circularProgressItem1;
        private DevComponents.DotNetBar.CircularProgressItem circularProgress1;
    }
}
