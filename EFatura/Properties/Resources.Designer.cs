namespace EFatura.Properties
{
    /// <summary>
    /// The images of Resources.resx (blank placeholders), by name.
    /// </summary>
    internal class Resources
    {
        private static System.Resources.ResourceManager resourceMan = new System.Resources.ResourceManager("EFatura.Properties.Resources", typeof(Resources).Assembly);

        private static System.Drawing.Bitmap resim(string ad)
        {
            return (System.Drawing.Bitmap)resourceMan.GetObject(ad);
        }

        internal static System.Drawing.Bitmap butonGiris { get { return resim("butonGiris"); } }
        internal static System.Drawing.Bitmap Refresh_icon { get { return resim("Refresh_icon"); } }
        internal static System.Drawing.Bitmap Button_Close_icon { get { return resim("Button_Close_icon"); } }
        internal static System.Drawing.Bitmap FAQ_icon { get { return resim("FAQ_icon"); } }
        internal static System.Drawing.Bitmap Actions_help_about_icon { get { return resim("Actions_help_about_icon"); } }
        internal static System.Drawing.Bitmap accept_icon { get { return resim("accept_icon"); } }
        internal static System.Drawing.Bitmap delete_icon { get { return resim("delete_icon"); } }
        internal static System.Drawing.Bitmap archive { get { return resim("archive"); } }
        internal static System.Drawing.Bitmap Actions_go_first_icon { get { return resim("Actions_go_first_icon"); } }
        internal static System.Drawing.Bitmap Actions_go_previous_view_icon { get { return resim("Actions_go_previous_view_icon"); } }
        internal static System.Drawing.Bitmap Actions_go_next_view_icon { get { return resim("Actions_go_next_view_icon"); } }
        internal static System.Drawing.Bitmap Actions_go_last_icon { get { return resim("Actions_go_last_icon"); } }
        internal static System.Drawing.Bitmap print_icon { get { return resim("print_icon"); } }
    }
}
