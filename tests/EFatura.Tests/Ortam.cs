using System;
using System.Diagnostics;
using System.IO;
using System.Net;
using System.Net.Sockets;
using System.Reflection;
using Xunit;

// The forms share static state and one display: tests run one at a time.
[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace EFatura.Tests
{
    /// <summary>
    /// Reaches the forms' designer fields and handlers, which are private, and points the
    /// program's connections at this machine.
    /// </summary>
    static class Ortam
    {
        public static void Hazirla()
        {
            frmGiris.connStringTicariSistemAna = "server=127.0.0.1,1;uid=sa;pwd=sa;Connect Timeout=1;database=NORVELIA";
            frmGiris.connStringTicariSistem = "server=127.0.0.1,1;uid=sa;pwd=sa;Connect Timeout=1;database=EFATURA";
        }

        public static T Alan<T>(object nesne, string ad)
        {
            return (T)nesne.GetType().GetField(ad, BindingFlags.Instance | BindingFlags.NonPublic).GetValue(nesne);
        }

        public static void Cagir(object nesne, string ad, params object[] degerler)
        {
            nesne.GetType().GetMethod(ad, BindingFlags.Instance | BindingFlags.NonPublic).Invoke(nesne, degerler);
        }

        /// <summary>
        /// Closes the main menu without its Application.Exit, whose quit would end a later test's dialog at once.
        /// </summary>
        public static void MenuyuKapat(frmAnaMenuDevex menu)
        {
            menu.FormClosed -= (System.Windows.Forms.FormClosedEventHandler)Delegate.CreateDelegate(typeof(System.Windows.Forms.FormClosedEventHandler), menu, "frmAnaMenuDevex_FormClosed");
            menu.Close();
        }

        /// <summary>
        /// The portal stand-in in its own process, as when the program runs, over a copy of its sample
        /// data in klasor, on a free loopback port; returned once it answers there.
        /// </summary>
        public static Process PortalBaslat(string klasor, out string adres)
        {
            string root = AppDomain.CurrentDomain.BaseDirectory;
            while (!File.Exists(Path.Combine(root, "EFatura.sln"))) root = Path.GetDirectoryName(root);
            Directory.CreateDirectory(klasor);
            foreach (string f in Directory.GetFiles(Path.Combine(root, "stubs", "EdmServis", "data"))) File.Copy(f, Path.Combine(klasor, Path.GetFileName(f)));
            var probe = new TcpListener(IPAddress.Loopback, 0);
            probe.Start();
            int port = ((IPEndPoint)probe.LocalEndpoint).Port;
            probe.Stop();
            Process servis = Process.Start(new ProcessStartInfo("mono", "\"" + typeof(EdmServis.Servis).Assembly.Location + "\" " + port + " \"" + klasor + "\"") { UseShellExecute = false });
            for (int i = 0; i < 100; i++)
            {
                try { new TcpClient("127.0.0.1", port).Close(); break; }
                catch (SocketException) { System.Threading.Thread.Sleep(100); }
            }
            adres = "http://127.0.0.1:" + port + "/";
            return servis;
        }
    }
}
