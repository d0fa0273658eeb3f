/*
 * Drives the main menu through its forms and controls: logging in with the service account,
 * swapping screens in the main panel through the navigation links, applying skins from the theme
 * list, and quitting through the close button. Handlers are called by name through Ortam.Cagir
 * with the arguments a real click would bring. Each test builds its own forms. The frmGiris
 * statics are shared with other tests, so a test that changes them puts them back.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using DevExpress.XtraBars;
using DevExpress.XtraEditors;
using Xunit;

namespace EFatura.Tests
{
    public class AnaMenuTests
    {
        public AnaMenuTests()
        {
            // xUnit makes a new instance for each test, so this runs before every test.
            Ortam.Hazirla();
        }

        [Fact]
        public void ServisHesabiVeritabaniYokkenAnaMenuyuAcar()
        {
            frmGiris.bulunulanDirectory = Path.Combine(Path.GetTempPath(), "efatura-test");
            frmGiris giris = new frmGiris();
            Ortam.Alan<TextEdit>(giris, "txtKullaniciAdi").Text = "mbt";
            Ortam.Alan<TextEdit>(giris, "txtSifre").Text = "SERVICE_PASSWORD";
            ComboBoxEdit sirket = Ortam.Alan<ComboBoxEdit>(giris, "cmbSirket");
            sirket.Properties.Items.AddRange(new[] { "DEMO", "IST2" });
            sirket.Text = "IST2";
            // Set to DEMO before the click, so the IST2 asserted afterwards must come from the
            // company combo.
            frmGiris.sirketKodu = "DEMO";
            frmAnaMenuDevex acilan = null;
            // A WinForms timer ticks only while a message loop runs. Every 200 ms it looks for the
            // menu while btnGiris_Click is still inside the call, and closing the menu lets the
            // call return so the asserts can run.
            System.Windows.Forms.Timer bekle = new System.Windows.Forms.Timer { Interval = 200 };
            bekle.Tick += (s, e) =>
            {
                acilan = Application.OpenForms.OfType<frmAnaMenuDevex>().FirstOrDefault();
                if (acilan != null)
                {
                    bekle.Stop();
                    Ortam.MenuyuKapat(acilan);
                }
            };
            bekle.Start();
            Ortam.Cagir(giris, "btnGiris_Click", giris, EventArgs.Empty);
            Assert.NotNull(acilan);
            Assert.Equal("mbt", frmGiris.girisYapanKullaniciAdi);
            Assert.Equal("IST2", frmGiris.sirketKodu);
            // sirketKodu is static, so it goes back to DEMO for the tests that follow.
            frmGiris.sirketKodu = "DEMO";
        }

        [Fact]
        public void MenuLinkiEkraniPaneleKoyarOncekiniKaldirir()
        {
            using (frmAnaMenuDevex menu = new frmAnaMenuDevex())
            {
                menu.Show();
                PanelControl panel = Ortam.Alan<PanelControl>(menu, "panelMain");
                LinkLabel musteriler = (LinkLabel)menu.Controls.Find("navMusteriler", true)[0];
                Ortam.Cagir(musteriler, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(musteriler.Links[0]));
                // Single() throws unless the panel holds exactly one control, so every link click
                // leaves one screen there.
                Control onceki = panel.Controls.Cast<Control>().Single();
                Assert.IsType<musteriler>(onceki);

                LinkLabel sorgula = (LinkLabel)menu.Controls.Find("navGIBMusteriSorgula", true)[0];
                Ortam.Cagir(sorgula, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(sorgula.Links[0]));
                Control ekran = panel.Controls.Cast<Control>().Single();
                Assert.IsType<manuelGondermeSorgula>(ekran);
                Assert.Equal(DockStyle.Fill, ekran.Dock);
                // The screen shown before is disposed, not only taken out of the panel.
                Assert.True(onceki.IsDisposed);
                menu.Hide();
            }
        }

        [Fact]
        public void TemaListesiTemalariGosterirSecilenTemaUygulanir()
        {
            using (frmAnaMenuDevex menu = new frmAnaMenuDevex())
            {
                menu.Show();
                LinkLabel musteriler = (LinkLabel)menu.Controls.Find("navMusteriler", true)[0];
                Ortam.Cagir(musteriler, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(musteriler.Links[0]));
                DataGridView liste = menu.Controls.Find("gridListe", true)[0].Controls.OfType<DataGridView>().Single();
                ComboBox temalar = (ComboBox)menu.Controls.Find("barEditItemYukluTemalar", true)[0];
                Ortam.Cagir(temalar, "OnDropDown", EventArgs.Empty);
                Assert.Contains("Office 2007 Green", temalar.Items.Cast<object>());

                temalar.SelectedItem = "Black";
                Ortam.Cagir(temalar, "OnSelectionChangeCommitted", EventArgs.Empty);
                Assert.Equal("Black", DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName);
                Assert.Equal("Black", Ortam.Alan<BarEditItem>(menu, "barEditItemYukluTemalar").EditValue);
                // The colours are saved under Black so that switching to Caramel can be checked to
                // change both the form and the grid.
                System.Drawing.Color[] siyah = { menu.BackColor, liste.BackgroundColor };

                temalar.SelectedItem = "Caramel";
                Ortam.Cagir(temalar, "OnSelectionChangeCommitted", EventArgs.Empty);
                Assert.NotEqual(siyah[0], menu.BackColor);
                Assert.NotEqual(siyah[1], liste.BackgroundColor);
                menu.Hide();
            }
        }

        [Fact]
        public void KapatProgramiKapatir()
        {
            frmAnaMenuDevex menu = new frmAnaMenuDevex();
            menu.Show();
            Button kapat = (Button)menu.Controls.Find("btnKapat", true)[0];
            kapat.PerformClick();
            Application.DoEvents(); // takes the quit that Application.Exit posts, as the program's own loop does; left, it ends the next test's dialog at once
            Assert.True(menu.IsDisposed);
            Assert.Empty(Application.OpenForms.Cast<Form>());
        }
    }
}
