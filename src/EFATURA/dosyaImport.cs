using System.Windows.Forms;

namespace EFatura
{
    public class dosyaImport : UserControl
    {
    }
}
