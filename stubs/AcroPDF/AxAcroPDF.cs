// Stand-in for Adobe's PDF ActiveX control (AxAcroPDFLib.AxAcroPDF), which cannot be had here:
// a plain WinForms control with the member the screens call, LoadFile, that shows the path of
// the file it was given instead of rendering it.
using System.Windows.Forms;

namespace AxAcroPDFLib
{
    public class AxAcroPDF : Label
    {
        public bool LoadFile(string fileName)
        {
            Text = fileName;
            return true;
        }
    }
}
