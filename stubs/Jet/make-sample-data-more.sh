#!/bin/sh
# Sample data for tries of the other four VB tools (MC_ALIS, MICROS_SATIS, MIKRO_MUHASEBEFIS,
# TRENDYOL), beside make-sample-data.sh, which runs this at its end in the same working folder (the
# stand-in for drive C:): the host's Access databases (SQLite files, read through the Jet stand-in),
# the Access XML exports that OKU imports, and the Excel sheets (.xls written with NPOI). Also puts
# the Dsoftw importer stand-in where these tools' AKTAR starts it (Z:, z: and C:\DSOFT70).
# Usage: make-sample-data-more.sh WORKDIR   (after `dotnet build src/App.vbproj`)
set -e
here=$(cd "$(dirname "$0")" && pwd)
programs=$(cd "$here/../programs" && pwd)
bin=$(cd "$here/../../src/bin/Debug/net48" && pwd)
cd "$1"
rm -rf Z: z: Z:\\* z:\\* EFATURA_SATIS.mdb
tmp=$(mktemp -d)
cat > "$tmp/sample.cs" <<'EOF'
using System.Linq;

static partial class Sample {
// An Access XML data export: one element per row named after its table, one child per column
// (a null column is left out, as Access does).
static void Xml(string file, string[] tables, string[][] columns, object[][] rows) {
    var x = new System.Text.StringBuilder("<?xml version=\"1.0\" encoding=\"UTF-8\"?>\r\n"
        + "<dataroot xmlns:od=\"urn:schemas-microsoft-com:officedata\" generated=\"2021-02-24T08:00:00\">\r\n");
    foreach (var row in rows) {
        int t = (int)row[0];
        x.Append("<" + tables[t] + ">\r\n");
        for (int c = 1; c < row.Length; c++)
            if (row[c] != null)
                x.Append("<" + columns[t][c - 1] + ">" + System.Security.SecurityElement.Escape(
                    System.Convert.ToString(row[c], System.Globalization.CultureInfo.InvariantCulture)) + "</" + columns[t][c - 1] + ">\r\n");
        x.Append("</" + tables[t] + ">\r\n");
    }
    System.IO.File.WriteAllText(file, x.Append("</dataroot>\r\n").ToString());
}
const string Staging = @"CREATE TABLE DSOFT_SFATURAB ([Belge No] TEXT, [Ay] TEXT, [Gün] TEXT, [Cari Kodu] TEXT,
  [Ünvan1] TEXT, [Ünvan2] TEXT, [Ünvan3] TEXT, [Ünvan4] TEXT, [TcKimlik] TEXT, [HukukiYapı] TEXT, [Toplam] TEXT, [Yekün] TEXT,
  [1 Alt İskonto Tipi] TEXT, [1 Alt İskonto Tutarı] TEXT, [2 Alt İskonto Tipi] TEXT, [2 Alt İskonto Tutarı] TEXT,
  [Bilgi1] TEXT, [Bilgi2] TEXT, [EkAçıklama1] TEXT, [EkAçıklama2] TEXT, [EkAçıklama3] TEXT, [Boşluk2] TEXT);
CREATE TABLE DSOFT_SFATURAH (BelgeNo TEXT, StokKodu TEXT, StokAdı TEXT, [1Birim] TEXT, Miktar1 TEXT, Fiyat TEXT, Tutar TEXT,
  KdvOranı TEXT, [1İskontoOranı] TEXT, [2İskontoOranı] TEXT, [3İskontoOranı] TEXT);
CREATE TABLE SIRALA (BelgeNo TEXT);";
static string Create(string table, string[] columns, System.Func<string, string> type) {
    return "CREATE TABLE " + table + " (" + string.Join(", ", columns.Select(c => c + " " + type(c))) + ");\n";
}
static void Main() {
// MC (purchases) and Micros (POS sales) exports: KAYDET reads the invoice date (col 2) as yyyyMMdd
// text, the price as text with a dot, the quantity as a number.
string[] invoice = { "FicheNo", "FicheType", "Date_", "ClientCode", "ClientName", "TaxOffice", "TaxNr", "Address",
  "City", "GrossTotal", "VatTotal", "NetTotal", "Currency", "Notes", "TCKNo" };
string[] mcLine = { "FicheNo", "LineNo_", "Unit", "VatRate", "LineType", "WarehouseNr", "StockCode", "StockName",
  "Barcode", "Discount", "VatAmount", "LineTotal", "Price", "Amount" };
string[] microsLine = { "FicheNo", "LineNo_", "Unit", "VatRate", "LineType", "CheckNr", "TableNr", "Waiter", "Cover",
  "RevenueCenter", "StockCode", "StockName", "MenuGroup", "Discount", "VatAmount", "LineTotal", "Price", "Quantity" };
System.Func<string, string> types = c => c == "Amount" || c == "Quantity" || c.EndsWith("Total") ? "REAL" : "TEXT";
string[] other = { "FicheNo", "Date_", "Code", "Total" };
Db(@"C:\EFATURA\MC.mdb", Create("Invoice", invoice, types) + Create("InvoiceDetail", mcLine, types)
  + string.Concat(new[] { "StockFiche", "StockFicheDetail", "TransferDate" }.Select(t => Create(t, other, types)))
  + "INSERT INTO Invoice (FicheNo, Date_) VALUES ('ESKİ-ALIŞ', '20210223');");
Xml(@"C:\EFATURA\MC\MC.xml", new[] { "Invoice", "InvoiceDetail", "TransferDate" }, new[] { invoice, mcLine, other }, new[] {
  new object[] { 0, "MCA2021000101", "1", "20210224", "320 01 005", "ANADOLU GIDA SANAYİ VE TİCARET ANONİM ŞİRKETİ", "ÇANKAYA",
                 "0680012345", "ATATÜRK BLV. NO:1", "ANKARA", 236.0, 36.0, 200.0, "TL", null, "12345678901" },
  new object[] { 1, "MCA2021000101", 1, "AD", 18, "0", "01", "15300001", "AYÇİÇEK YAĞI 5 LT", "8690000000011", 0, 18.0, 118.0, "50.00", 2.0 },
  new object[] { 1, "MCA2021000101", 2, "KG", 8, "0", "01", "15300002", "UN 'TİP 1' ", null, 0, 2.0, 27.0, "12.50", 2.0 },
  new object[] { 0, "MCA2021000102", "1", "20210305", "320 01 007", "DENİZ ZİRAAT", "KONAK", "0770011111", "GAZİ BLV. 5", "İZMİR",
                 21.6, 1.6, 20.0, "TL", "İADE İÇERİR", "" },
  new object[] { 1, "MCA2021000102", 1, "KG", 8, "0", "01", "", "DOMATES", null, 0, 1.6, 21.6, "8.00", 2.5 },
  new object[] { 1, "MCA2021000102", 2, "AD", 8, "1", "01", "15300009", "KASA İADESİ", null, 0, 0.0, -5.0, "5.00", -1.0 },
  new object[] { 2, "MCA2021000101", "20210224", "MC", 236.0 } });
Db(@"C:\EFATURA\Micros.mdb", Create("Invoice", invoice, types) + Create("InvoiceDetail", microsLine, types)
  + string.Concat(new[] { "SafeFiche", "BankFiche", "BankFicheDetail", "CariDekont", "CariDekontDetail", "TransferDate" }
      .Select(t => Create(t, other, types)))
  + "INSERT INTO Invoice (FicheNo, Date_) VALUES ('ESKİ-SATIŞ', '20210223');");
Xml(@"C:\EFATURA\MC\Micros.xml", new[] { "Invoice", "InvoiceDetail", "SafeFiche" }, new[] { invoice, microsLine, other }, new[] {
  new object[] { 0, "MIC0001", "8", "20210224", "120 05 001", "YILDIZ OTELCİLİK LTD. ŞTİ.", "BEYOĞLU", "9870001111",
                 "İSTİKLAL CAD. 10", "İSTANBUL", 354.0, 54.0, 300.0, "TL", null, "" },
  new object[] { 1, "MIC0001", 1, "PR", 8, "0", "1001", "12", "AHMET", "4", "1", "M01", "IZGARA KÖFTE", "ANA YEMEK", 0, 12.0, 162.0, "75.00", 2.0 },
  new object[] { 1, "MIC0001", 2, "AD", 18, "0", "1001", "12", "AHMET", "4", "1", "I05", "AYRAN", "İÇECEK", 0, 18.0, 117.0, "7.50", 13.0 },
  new object[] { 0, "MIC0002", "8", "20210224", null, "MASA 7 PERAKENDE", null, null, null, null, 24.3, 1.8, 22.5, "TL", null, "" },
  new object[] { 1, "MIC0002", 1, "PR", 8, "0", "1002", "7", "AYŞE", "2", "1", "", "GÜNÜN ÇORBASI", "ÇORBA", 0, 1.8, 24.3, "22.50", 1.0 },
  new object[] { 2, "MIC0001", "20210224", "KASA", 354.0 } });
Db(@"C:\EFATURA\EFATURA_SATIS.mdb", Staging + "INSERT INTO DSOFT_SFATURAB ([Belge No]) VALUES ('ESKİ01');");
Db(@"C:\EFATURA\MIKROFIS.mdb", "CREATE TABLE MIKROFIS (FISNO TEXT, FISTARIH TEXT, FISHESAPKODU TEXT, FISBORC TEXT, FISALACAK TEXT, "
  + "FISBELGETIPI TEXT, FISBELGENO TEXT, FISCARIKODU TEXT, FISODEMETIPI TEXT, FISACIKLAMA TEXT);"
  + "INSERT INTO MIKROFIS (FISNO) VALUES ('999');");
// Ticket sales of a day: KAYDET reads date 0, trip 3, customer 4, time 6, amount 8, payment 9,
// tracking no 12, status 13, series 14.
var d = new System.DateTime(2019, 7, 5);
Xls(@"C:\EFATURA\MIKRO\MIKRO.xls", "Sayfa1", new[] {
  new object[] { "Tarih", "Şube", "Hat", "Sefer", "Müşteri Kodu", "Yolcu", "Saat", "Koltuk", "Tutar", "Ödeme", "Kullanıcı",
                 "Terminal", "Takip No", "Durum", "Seri" },
  new object[] { d, "MERKEZ", "ANK-İST", "S101", "0001", "AYŞE YILMAZ", "09:30", 3, 118, "N", "ALİ", "T1", "TKP1001", "Bn.  Satış", "A" },
  new object[] { d, "MERKEZ", "ANK-İST", "S101", "0002", "MEHMET DEMİR", "09:30", 4, 236, "K", "ALİ", "T1", "TKP1002", "Bay. Satış", "A" },
  new object[] { d.AddDays(1), "MERKEZ", "ANK-İZM", "S205", "0003", "ZEYNEP KAYA", "14:00", 7, 59, "ÖN", "VELİ", "T2", "TKP0990", "İptal", "B" } });
// Orders of a marketplace supplier: every row has a buyer, address, product, count and price.
Xls(@"C:\EFATURA\TRENDYOL\TRENDYOL.xls", "Tedarikci_Siparisleri", new[] {
  new object[] { "Sipariş No", "Sipariş Tarihi", "Alıcı", "Fatura Adresi", "Ürün Adı", "Barkod", "Adet", "Birim Fiyatı", "Faturalanacak Tutar" },
  new object[] { "5551001", d, "ELİF ŞAHİN", "MODA CAD. 12 KADIKÖY İSTANBUL", "ÇAY BARDAĞI 6'LI", "8690000000101", 2, 118, 236 },
  new object[] { "5551002", d, "CAN ÖZTÜRK", "KIZILAY MAH. 3 ÇANKAYA ANKARA", "TERMOS 1 LT", "8690000000102", 1, 59.9, 59.9 } });
}
}
EOF
mcs -nologo -out:"$tmp/sample.exe" -r:System.Data -r:/usr/lib/mono/4.5/Mono.Data.Sqlite.dll -r:"$bin/NPOI.Core.dll" "$tmp/sample.cs" "$here/sample-files.cs"
MONO_PATH="$bin" mono "$tmp/sample.exe"
rm -rf "$tmp"
# Mono's Shell checks the literal file, then runs the path with slashes: both lead to the importer.
for d in Z: z: C:; do
  mkdir -p $d/DSOFT70
  ln -s "$programs/Dsoftw" $d/DSOFT70/Dsoftw
  ln -s "$programs/Dsoftw" "$d\\DSOFT70\\Dsoftw"
done
