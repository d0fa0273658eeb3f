using System.Windows.Forms;

namespace EFatura
{
    public class gidecekFaturalar : UserControl
    {
        public static string islemAdi = "";
        public static eIslemBelgeSenaryoTipi eIslemTipimiz;
        public static islemTipi islemTipimiz;
    }
}
