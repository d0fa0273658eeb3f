using System.Windows.Forms;

namespace EFatura
{
    public class frmBirimler : Form
    {
    }
}
