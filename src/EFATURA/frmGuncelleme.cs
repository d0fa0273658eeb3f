using System.Windows.Forms;

namespace EFatura
{
    public class frmGuncelleme : Form
    {
    }
}
