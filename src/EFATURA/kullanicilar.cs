using System.Windows.Forms;

namespace EFatura
{
    public class kullanicilar : UserControl
    {
    }
}
