/*
 * These tests open the main menu form and check what each portal link lists and what Dosya Alma
 * writes. Before every test, the constructor resets the GonderimOrtami fixture with Ayarla. It
 * then writes a belgeler.txt index, plus one UBL file per index entry, into the fixture's portal
 * folder. A timer keeps closing message boxes so screens that raise them do not block. Ac clicks a
 * link, checks the title of the screen that opens and returns its grid table, and both tests
 * compare the BELGENO column of that table.
 */
using System;
using System.Data;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace EFatura.Tests
{
    /// <summary>
    /// The portal lists and Dosya Alma against the portal stand-in holding, for company VKN
    /// 1234567801, invoices (F) and despatches (I) of each state, sent (G) and received (A).
    /// </summary>
    public class PortalListeleriTests : IClassFixture<GonderimOrtami>, IDisposable
    {
        /// <summary>
        /// xUnit shares the fixture across the class but builds a new class instance, and so runs
        /// this constructor, for each test.
        /// </summary>
        readonly GonderimOrtami o;
        readonly frmAnaMenuDevex menu = new frmAnaMenuDevex();
        /// <summary>
        /// This is a Windows Forms timer, so it ticks on the UI thread's message loop, including
        /// while a modal dialog is running.
        /// </summary>
        readonly Timer mesajKapat = new Timer { Interval = 100 };

        // ID;KIND;SENDER;RECEIVER;STATUS;SUBSTATUS[;ARCHIVED], as belgeler.txt holds them.
        static readonly string[] Belgeler =
        {
            "FG1;FATURA;1234567801;3334445556;SEND;SUCCEED", "FG2;FATURA;1234567801;1234567807;SEND;WAIT_APPLICATION_RESPONSE",
            "FG3;FATURA;1234567801;3334445556;ACCEPTED;SUCCEED", "FG4;FATURA;1234567801;3334445556;REJECTED;SUCCEED",
            "FG5;FATURA;1234567801;3334445556;SEND;SUCCEED;Y",
            "FA1;FATURA;3334445556;1234567801;RECEIVE;WAIT_APPLICATION_RESPONSE", "FA2;FATURA;3334445556;1234567801;ACCEPT;SUCCEED",
            "FA3;FATURA;1234567807;1234567801;REJECT;SUCCEED", "FA4;FATURA;3334445556;1234567801;RECEIVE;SUCCEED;Y",
            "IG1;IRSALIYE;1234567801;3334445556;SEND;SUCCEED", "IG2;IRSALIYE;1234567801;3334445556;ACCEPTED;SUCCEED",
            "IG3;IRSALIYE;1234567801;3334445556;REJECTED;SUCCEED;Y",
            "IA1;IRSALIYE;3334445556;1234567801;RECEIVE;SUCCEED", "IA2;IRSALIYE;3334445556;1234567801;REJECT;SUCCEED",
            "IA3;IRSALIYE;3334445556;1234567801;ACCEPT;SUCCEED;Y",
            "XF1;FATURA;3334445556;1234567807;SEND;SUCCEED",
        };

        public PortalListeleriTests(GonderimOrtami o)
        {
            this.o = o;
            o.Ayarla();
            // Each entry becomes "u{i};ID;KIND;SENDER;pk;RECEIVER;pk;date;STATUS;SUBSTATUS" with
            // the archive flag appended when present. The XML file for that entry is named
            // u{i}.xml.
            File.WriteAllLines(Path.Combine(o.Portal, "belgeler.txt"), Belgeler.Select((b, i) =>
            {
                string[] s = b.Split(';');
                // The root element follows KIND, which is why the test checks that IA2.xml
                // contains DespatchAdvice.
                string kok = s[1] == "FATURA" ? "Invoice" : "DespatchAdvice";
                // The supplier name is "S" plus the sender number and the customer name is "C"
                // plus the receiver number. The payable amount is (i + 1) followed by "00.00". For
                // FG2 at index 1 this gives C1234567807 and 200.00, the values expected in the row
                // check.
                File.WriteAllText(Path.Combine(o.Portal, "belgeler", "u" + i + ".xml"), "<" + kok + "><ID>" + s[0] + "</ID><AccountingSupplierParty><Party><PartyName><Name>S" + s[2]
                    + "</Name></PartyName></Party></AccountingSupplierParty><AccountingCustomerParty><Party><PartyName><Name>C" + s[3]
                    + "</Name></PartyName></Party></AccountingCustomerParty><LegalMonetaryTotal><PayableAmount>" + (i + 1) + "00.00</PayableAmount></LegalMonetaryTotal></" + kok + ">");
                // The day of the month is i % 9 + 1, so it wraps every nine entries; index 1 gets
                // day 2.
                return string.Join(";", "u" + i, s[0], s[1], s[2], "pk", s[3], "pk", "2024-03-0" + (i % 9 + 1), s[4], s[5]) + (s.Length > 6 ? ";" + s[6] : "");
            }));
            mesajKapat.Tick += (s, e) =>
            {
                // ToList takes a copy first, because closing forms changes Application.OpenForms
                // while it would still be enumerated.
                foreach (Form f in Application.OpenForms.Cast<Form>().Where(f => f.GetType().Name.Contains("MessageBox")).ToList()) f.DialogResult = DialogResult.OK;
            };
            mesajKapat.Start();
            menu.Show();
        }

        public void Dispose()
        {
            // The timer is disposed before the menu so that it stops ticking first.
            mesajKapat.Dispose();
            menu.Dispose();
        }

        /// <summary>
        /// Finds the link by name anywhere in the menu, raises its click through Ortam.Cagir, and
        /// requires panelMain to hold exactly one screen; Single throws otherwise.
        /// </summary>
        DataTable Ac(string link)
        {
            LinkLabel l = (LinkLabel)menu.Controls.Find(link, true)[0];
            Ortam.Cagir(l, "OnLinkClicked", new LinkLabelLinkClickedEventArgs(l.Links[0]));
            Control ekran = Ortam.Alan<Control>(menu, "panelMain").Controls.Cast<Control>().Single();
            // The expected title depends on the screen type: dosyaImport has its own fixed title,
            // and every other screen must carry gelenveGidenFaturalarPortal.islemAdi.
            Assert.Equal(ekran is dosyaImport ? "Gelen Belge Dosyaları" : gelenveGidenFaturalarPortal.islemAdi, Ortam.Alan<Control>(ekran, "groupControl1").Text);
            return (DataTable)Ortam.Alan<DevExpress.XtraGrid.GridControl>(ekran, "gridListe").DataSource;
        }

        [Fact]
        public void HerBaglantiKendiYonTurVeDurumundakiBelgeleriListeler()
        {
            // Each entry is a link name followed by the BELGENO values expected, in row order. A
            // link name alone means the list must be empty. FG2 is expected under two links, and
            // XF1, which neither sends to nor comes from 1234567801, is expected under none.
            var beklenen = new[]
            {
                "navOnayBekleyenlerEfaturaGelenler FA1", "navOnaylananlarEfaturaGelenler FA2", "navReddedilenlerEfaturaGelenler FA3", "navGelenFaturaArsivlenen FA4",
                "navBarGonderilmisler FG1 FG2", "navOnayBekleyenlerEfaturaGidenler FG2", "navOnaylananlarEfaturaGidenler FG3", "navReddedilenEfaturaGidenler FG4", "navGidenFaturaArsivlenen FG5",
                "navBarOnaydaBekleyenEIrsaliyeler IA1", "navBarOnayladigimizIrsaliyeler", "navBarReddetigimizIrsaliyeler IA2", "navBarGelenIrsaliyeArsivlenen IA3",
                "navBarGonderilmisIrsaliyeler IG1", "navBarOnaylananIrsaliyelerimiz IG2", "navBarOnayBekleyenIrsaliyeler", "navBarReddedilenIrsaliyelerimiz", "navBarGidenIrsaliyeArsivlenen IG3",
            };
            foreach (string b in beklenen)
            {
                string link = b.Split(' ')[0];
                // Joining everything into one string makes a failure show the whole list at once.
                Assert.Equal(b, string.Join(" ", new[] { link }.Concat(Ac(link).Rows.Cast<DataRow>().Select(r => r["BELGENO"]))));
            }
            DataRow satir = Ac("navOnayBekleyenlerEfaturaGidenler").Rows[0];
            // ItemArray fixes the column order: number, date, counterparty number, title, amount
            // and two description columns.
            Assert.Equal("FG2|2024-03-02|1234567807|C1234567807|200.00|Fatura Gönderimi|Ticari Fatura Alıcıdan Cevap Bekleniyor", string.Join("|", satir.ItemArray));
            satir = Ac("navOnaylananlarEfaturaGelenler").Rows[0];
            Assert.Equal("3334445556 S3334445556", satir["VERGINUMARASI"] + " " + satir["UNVAN"]);
        }

        [Fact]
        public void DosyaAlmaGelenBelgelerinUblDosyalariniGelenFaturalaraYazar()
        {
            string klasor = o.Klasor + "\\GelenFaturalar\\";
            // Only received entries are listed, archived FA4 and IA3 included. Each one is written
            // as BELGENO.xml under GelenFaturalar, while sent FG1 gets no file.
            Assert.Equal(new[] { "FA1", "FA2", "FA3", "FA4", "IA1", "IA2", "IA3" }, Ac("navBarDosyaAlVer").Rows.Cast<DataRow>().Select(r => r["BELGENO"]).ToArray());
            Assert.Contains("<ID>FA1</ID>", File.ReadAllText(klasor + "FA1.xml"));
            Assert.Contains("DespatchAdvice", File.ReadAllText(klasor + "IA2.xml"));
            Assert.False(File.Exists(klasor + "FG1.xml"));
        }
    }
}
