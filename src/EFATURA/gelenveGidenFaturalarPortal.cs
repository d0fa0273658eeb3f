using System.Windows.Forms;

namespace EFatura
{
    public class gelenveGidenFaturalarPortal : UserControl
    {
        public static string gelenGidenFaturaYonu = "";
        public static eIslemBelgeSenaryoTipi eIslemTipimiz;
        public static string islemAdi = "";
        public static islemTipi islemTipimiz;
    }
}
