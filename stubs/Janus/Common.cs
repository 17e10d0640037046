// Stand-in for Janus.Windows.Common and Janus.Windows.UI.Dock, parts of a commercial WinForms suite
// that no registry serves: only the members that PGGeneralUI's designers set.
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;

namespace Janus.Windows.Common
{
    public enum VisualStyle { Default, Standard, Office2003, Office2007, Office2010, Windows7, VS2005 }

    public class JanusColorScheme
    {
        public string Name { get; set; }
        public Color HighlightTextColor { get; set; }
        public Color OfficeCustomColor { get; set; }
        public VisualStyle VisualStyle { get; set; }
    }

    public class VisualStyleManager : Component
    {
        public VisualStyleManager(IContainer container)
        {
            container.Add(this);
        }

        public List<JanusColorScheme> ColorSchemes { get; } = new List<JanusColorScheme>();
        public string DefaultColorScheme { get; set; }
    }
}

namespace Janus.Windows.UI.Dock
{
    public enum PanelInnerAreaStyle { Flat }
    public enum ScrollMode { Smooth }
}
