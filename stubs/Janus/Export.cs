// Stand-in for Janus.Windows.GridEX.Export, part of a commercial grid that no registry serves: writes
// the grid's visible columns and rows as an Excel 2003 XML workbook, which spreadsheet programs open.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml;

namespace Janus.Windows.GridEX.Export
{
    public class GridEXExporter : Component
    {
        const string Ns = "urn:schemas-microsoft-com:office:spreadsheet";

        public GridEXExporter(IContainer container)
        {
            container.Add(this);
        }

        public GridEX GridEX { get; set; }

        public void Export(Stream stream)
        {
            var columns = GridEX.Grid.Columns.Cast<DataGridViewColumn>().Where(c => c.Visible).OrderBy(c => c.DisplayIndex).ToList();
            using (XmlWriter writer = XmlWriter.Create(stream, new XmlWriterSettings { CloseOutput = false }))
            {
                writer.WriteProcessingInstruction("mso-application", "progid=\"Excel.Sheet\"");
                writer.WriteStartElement("", "Workbook", Ns);
                writer.WriteAttributeString("xmlns", "ss", null, Ns);
                writer.WriteStartElement("", "Worksheet", Ns);
                writer.WriteAttributeString("ss", "Name", Ns, "Sheet1");
                writer.WriteStartElement("", "Table", Ns);
                WriteRow(writer, columns.Select(c => (object)c.HeaderText));
                foreach (DataGridViewRow row in GridEX.Grid.Rows)
                    WriteRow(writer, columns.Select(c => row.Cells[c.Index].Value));
                writer.WriteEndDocument();
            }
        }

        static void WriteRow(XmlWriter writer, IEnumerable<object> values)
        {
            writer.WriteStartElement("", "Row", Ns);
            foreach (object value in values)
            {
                TypeCode type = Convert.GetTypeCode(value);
                writer.WriteStartElement("", "Cell", Ns);
                writer.WriteStartElement("", "Data", Ns);
                writer.WriteAttributeString("ss", "Type", Ns, type >= TypeCode.SByte && type <= TypeCode.Decimal ? "Number" : "String");
                writer.WriteString(Convert.ToString(value, CultureInfo.InvariantCulture));
                writer.WriteEndElement();
                writer.WriteEndElement();
            }
            writer.WriteEndElement();
        }
    }
}

namespace Janus.Windows.FilterEditor
{
    using Janus.Windows.GridEX;

    /// <summary>A panel where a DataView RowFilter expression, applied on Enter, filters its SourceControl.</summary>
    public class FilterEditor : System.Windows.Forms.Panel
    {
        readonly TextBox expression = new TextBox { Dock = DockStyle.Top };

        public FilterEditor()
        {
            Controls.Add(expression);
            expression.KeyDown += (sender, e) =>
            {
                if (e.KeyCode == Keys.Enter)
                    expression.BackColor = SourceControl.ApplyFilter(expression.Text) ? System.Drawing.SystemColors.Window : System.Drawing.Color.MistyRose;
            };
        }

        public GridEX SourceControl { get; set; }
        public bool AllowFilterByFieldValue { get; set; }
        /// <summary>
        /// AutoApply is only stored in this stub, where a filter applies only on Enter, unlike
        /// Janus, where an editor with AutoApply set applies its conditions as they change.
        /// </summary>
        public bool AutoApply { get; set; }
        public bool AutomaticHeightResize { get; set; }
        public string BuiltInTextsData { get; set; }
        public UI.Dock.PanelInnerAreaStyle InnerAreaStyle { get; set; }
        public System.Drawing.Size MinSize { get; set; }
        public UI.Dock.ScrollMode ScrollMode { get; set; }
        public int ScrollStep { get; set; }
        public Common.VisualStyle VisualStyle { get; set; }
    }
}
