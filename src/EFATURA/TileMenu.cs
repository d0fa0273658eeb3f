/*
 * Declares TileMenu, a UserControl that adds no members of its own.
 */
using System.Windows.Forms;

namespace EFatura
{
    public class TileMenu : UserControl
    {
    }
}
