/*
 * Starts the WinForms program in one of two windows, chosen by the first command-line argument.
 */
using System;
using System.Windows.Forms;
using SelleLio.UserInterFace;

namespace SelleLio
{
    static class Program
    {
        /// <summary>
        /// Opens the send window; the argument "consignees" opens the consignee list instead.
        /// </summary>
        [STAThread]
        static void Main(string[] args)
        {
            Application.EnableVisualStyles();
            if (args.Length > 0 && args[0] == "consignees")
            {
                UIConsigneeList list = new UIConsigneeList { Dock = DockStyle.Fill };
                // The form takes the list's designed size as its client area and lays it out right
                // to left.
                Form form = new Form { ClientSize = list.Size, RightToLeft = RightToLeft.Yes, Text = "Consignees" };
                form.Controls.Add(list);
                // The list is filled from the form's Load event, so the work runs inside the
                // message loop that Application.Run starts. The bool that FillData returns is
                // dropped.
                form.Load += async (sender, e) => await list.FillData();
                Application.Run(form);
            }
            else
                Application.Run(new Pfrm_ListDehyari());
        }
    }
}
