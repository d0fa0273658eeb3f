/*
 * The Cards fixture creates two cards once per class. Each test runs Signer.exe under mono with
 * ESYA_CARDS pointing at those cards. Signing instructions reach it through a batch file, and
 * results are judged only on disk: the exported card list, the zipped signed invoices checked by
 * EFatura.validate, and the untouched file after a wrong PIN. Dispose deletes the whole folder.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.IO.Compression;
using System.Linq;
using tr.gov.tubitak.uekae.esya.api.xades.example.efatura;
using Xunit;

namespace Signer.Tests
{
    // Two stand-in cards made by stubs/Esya/make-test-card.sh, in a folder of their own.
    public class Cards : IDisposable
    {
        public readonly string Folder = Path.Combine(Path.GetTempPath(), "signer-" + Guid.NewGuid().ToString("N"));

        public Cards()
        {
            // Kart A uses PIN 1111 and Kart B uses 2222; the wrong-PIN test gives Kart A the PIN
            // 2222.
            Make("Kart A", "1111");
            Make("Kart B", "2222");
        }

        void Make(string name, string pin)
        {
            // The script is run from the test output folder. A non-zero exit code fails the
            // fixture.
            Process p = Process.Start(new ProcessStartInfo("sh", "make-test-card.sh \"" + Path.Combine(Folder, "cards") + "\" \"" + name + "\" " + pin)
            {
                UseShellExecute = false,
                WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory
            });
            p.WaitForExit();
            Assert.Equal(0, p.ExitCode);
        }

        public void Dispose()
        {
            Directory.Delete(Folder, true);
        }
    }

    public class SignerTests : IClassFixture<Cards>
    {
        /// <summary>
        /// {0} takes the invoice ID. The exact text is compared again later to prove that an
        /// unsigned file was left unchanged.
        /// </summary>
        const string Ubl = "<?xml version=\"1.0\" encoding=\"UTF-8\"?>\n<Invoice xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2\"" +
            " xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\">\n  <cbc:ID>{0}</cbc:ID>\n</Invoice>\n";

        readonly Cards cards;
        readonly string exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Signer.exe");

        public SignerTests(Cards cards)
        {
            this.cards = cards;
        }

        Process Start(string arguments)
        {
            // UseShellExecute must be false for the environment variable set below to take effect.
            ProcessStartInfo start = new ProcessStartInfo("mono", "\"" + exe + "\" " + arguments) { UseShellExecute = false };
            start.EnvironmentVariables["ESYA_CARDS"] = Path.Combine(cards.Folder, "cards");
            return Process.Start(start);
        }

        void Run(string arguments)
        {
            Process p = Start(arguments);
            // The exit code is not inspected; each test checks files instead.
            Assert.True(p.WaitForExit(60000));
        }

        string Invoice(string id)
        {
            string file = Path.Combine(cards.Folder, id + ".xml");
            File.WriteAllText(file, string.Format(Ubl, id));
            return file;
        }

        string Batch(string card, string pin, params string[] files)
        {
            string batch = Path.Combine(cards.Folder, Guid.NewGuid().ToString("N") + ".txt");
            File.WriteAllLines(batch, new[] { card, pin }.Concat(files));
            return batch;
        }

        [Fact]
        public void ExportSmartcardsWritesSubjectAndTerminalPerCard()
        {
            string name = Guid.NewGuid().ToString("N") + ".txt";
            Run("export_smartcards " + name);

            // Each line holds the certificate subject, " | " and the card's terminal name.
            string[] lines = File.ReadAllLines(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, name));
            Assert.Equal(2, lines.Length);
            Assert.Matches("CN=Test Kart A.* \\| Kart A$", lines[0]);
            Assert.Matches("CN=Test Kart B.* \\| Kart B$", lines[1]);
        }

        [Fact]
        public void SignXmlfileZipsEachSignedInvoice()
        {
            string[] files = { Invoice("ABC2026000000001"), Invoice("ABC2026000000002") };
            Run("sign_xmlfile \"" + Batch("Kart B", "2222", files) + "\"");

            foreach (string file in files)
            {
                string unzipped = Path.Combine(cards.Folder, Path.GetFileNameWithoutExtension(file));
                // ABC2026000000001.xml is paired with ABC2026000000001.zip, which is extracted
                // into a folder named after the ID. That folder holds a file with the original
                // name.
                ZipFile.ExtractToDirectory(Path.ChangeExtension(file, ".zip"), unzipped);
                string signedFile = Path.Combine(unzipped, Path.GetFileName(file));
                Assert.Contains("<ext:ExtensionContent><Signature xmlns=\"http://www.w3.org/2000/09/xmldsig#\">", File.ReadAllText(signedFile));
                Assert.True(new EFatura { faturaFileName = signedFile }.validate());
            }
        }

        [Fact]
        public void SignXmlfileWithWrongPinSignsNothing()
        {
            string file = Invoice("ABC2026000000003");
            Run("sign_xmlfile \"" + Batch("Kart A", "2222", file) + "\"");

            Assert.False(File.Exists(Path.ChangeExtension(file, ".zip")));
            Assert.Equal(string.Format(Ubl, "ABC2026000000003"), File.ReadAllText(file));
        }

        [Fact]
        public void WindowStaysOpenWithoutCommand()
        {
            Process p = Start("");
            // With no arguments, the process must still be running after 8 seconds; it is then
            // killed.
            bool exited = p.WaitForExit(8000);
            if (!exited)
                p.Kill();
            Assert.False(exited);
        }
    }
}
