namespace SelleLio.UserInterFace
{
    partial class UIErrShowLog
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UIErrShowLog));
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
            // ItemContainerButtonBarGrid
            // 
            this.ItemContainerButtonBarGrid.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainerButtonBarGrid.TitleMouseOverStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            this.ItemContainerButtonBarGrid.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square;
            // 
            // UIErrShowLog
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.Name = "UIErrShowLog";
            ((System.ComponentModel.ISupportInitialize)(this.GridEX_Main)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.ButtonBarGrid)).EndInit();
            this.ResumeLayout(false);

        }
    }
}
