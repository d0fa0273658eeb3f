using System.Windows.Forms;

namespace EFatura
{
    public class frmKurulum : Form
    {
    }
}
