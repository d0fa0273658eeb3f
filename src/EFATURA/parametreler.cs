/*
 * An empty user control that adds no members to UserControl.
 */
using System.Windows.Forms;

namespace EFatura
{
    public class parametreler : UserControl
    {
    }
}
