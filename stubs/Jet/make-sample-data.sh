#!/bin/sh
# Sample data for tries of the VB tools (Form1 Pepsi transfer, Form4 receipts): the host side's
# Access databases (SQLite files, read through the Jet stand-in) and Excel exports (.xls written
# with NPOI), made in a working folder that stands in for drive C: (the tools' C:\... paths are
# literal file names there). Also puts the Dsoftw importer stand-in where Shell finds it.
# Usage: make-sample-data.sh WORKDIR   (after `dotnet build src/App.vbproj`)
set -e
here=$(cd "$(dirname "$0")" && pwd)
programs=$(cd "$here/../programs" && pwd)
bin=$(cd "$here/../../src/bin/Debug/net48" && pwd)
mkdir -p "$1" && cd "$1"
rm -rf C: C:\\* EFATURA.mdb
tmp=$(mktemp -d)
cat > "$tmp/sample.cs" <<'EOF'
static partial class Sample {
static void Main() {
var d = new System.DateTime(2019, 7, 5);
Db(@"C:\EFATURA\EFATURA.mdb", @"CREATE TABLE DSOFT_SFATURAB ([Belge No] TEXT, [Ay] TEXT, [Gün] TEXT, [Cari Kodu] TEXT,
  [Ünvan1] TEXT, [Ünvan2] TEXT, [Ünvan3] TEXT, [Ünvan4] TEXT, [TcKimlik] TEXT, [HukukiYapı] TEXT, [Toplam] TEXT, [Yekün] TEXT,
  [1 Alt İskonto Tipi] TEXT, [1 Alt İskonto Tutarı] TEXT, [2 Alt İskonto Tipi] TEXT, [2 Alt İskonto Tutarı] TEXT,
  [Bilgi1] TEXT, [Bilgi2] TEXT, [EkAçıklama1] TEXT, [EkAçıklama2] TEXT, [EkAçıklama3] TEXT, [Boşluk2] TEXT);
CREATE TABLE DSOFT_SFATURAH (BelgeNo TEXT, StokKodu TEXT, StokAdı TEXT, [1Birim] TEXT, Miktar1 TEXT, Fiyat TEXT, Tutar TEXT,
  KdvOranı TEXT, [1İskontoOranı] TEXT, [2İskontoOranı] TEXT, [3İskontoOranı] TEXT);
CREATE TABLE SIRALA (BelgeNo TEXT);
INSERT INTO DSOFT_SFATURAB ([Belge No]) VALUES ('ESKİ01');");
Db(@"C:\EFATURA\SOFORLISTE.mdb", @"CREATE TABLE SOFORLISTE (PLAKA TEXT, SOFOR TEXT);
INSERT INTO SOFORLISTE VALUES ('34 ABC 01', 'MEHMET YILMAZ'), ('34 DEF 02', 'AHMET KAYA');");
Db(@"C:\EFATURA\STOKLISTE.mdb", @"CREATE TABLE STOKLISTE ([Ürün Kodu] TEXT, [Birim] TEXT, [Ürün Adı] TEXT);
INSERT INTO STOKLISTE VALUES ('10001', 'AD', 'PEPSI KOLA 1 LT'), ('10003', 'KL', 'LIPTON ICE TEA 24x330');");
Db(@"C:\EFATURA\ECARI.mdb", @"CREATE TABLE DSOFT_CARI ([Cari Kodu] TEXT, [Ünvan] TEXT);
INSERT INTO DSOFT_CARI VALUES ('120 01 001', 'ESKİ KAYIT');");
Xls(@"C:\EFATURA\PEPSI\FATURA TOPLAM.xls", "Fatura Toplam", new[] {
  new object[] { "Fatura No", "Tarih", "SN ID", "Unvan", "Vergi Dairesi", "T.C.Kimlik No", "Vergi No", "Net Tutar", "Fatura Toplamı",
                 "Temsilci Adı", "Tahsilat Şekli", "Araç", "Kampanya", "Top.İndirim" },
  new object[] { "PEP0001", d, "120 01 001", "ÖRNEK BAKKAL", "MERKEZ", null, 1234567890, 84.5, 99.71, "ALİ", "NAKİT", "34 ABC 01", null, 0 },
  new object[] { "PEP0002", d.AddDays(1), null, "DENEME MARKET LTD. ŞTİ.", "KADIKÖY", null, 1234567, 120, 141.6, "VELİ", "VADELİ", "34 XYZ 99", "YAZ", 5 },
  new object[] { "PEP0003", d.AddDays(2), null, "AYŞE DEMİR", "ÜSKÜDAR", "11111111110", null, 70, 75.6, "ALİ", "K.KARTI", "34 DEF 02", null, 10 } });
Xls(@"C:\EFATURA\PEPSI\FATURA DETAY.xls", "Fatura Detay", new[] {
  new object[] { "Fatura No", "Mamul No", "Mamul Adı", "Birim", "Miktar", "Birim Fiyat", "Brüt Tutar", "KDV Oranı", "Kamp1 Oranı",
                 "Nok.İsk.Oranı", "Kamp2 Oranı", "Kampanya Tutarı" },
  new object[] { "PEP0001", "10001", "PEPSI 1L", "AD", 12, 5, 60, 18, 0, 0, 0, 0 },
  new object[] { "PEP0001", "10002", "YEDIGUN 1L", "AD", 6, 4.5, 27, 18, 2.5, 0, 0, 0 },
  new object[] { "PEP0001", "52058", "KAPAK KAMPANYASI", "AD", 2, -1.25, -2.5, 18, 0, 0, 0, 0 },
  new object[] { "PEP0002", "10001", "PEPSI 1L", "AD", 24, 5, 120, 18, 0, 0, 0, 0 },
  new object[] { "PEP0002", "10004", "YAZ KAMPANYASI", "AD", 1, -20, -20, 18, 0, 0, 0, -5 },
  new object[] { "PEP0003", "10003", "LIPTON", "KOLI", 2, 40, 80, 8, 0, 0, 0, 0 },
  new object[] { "PEP0003", "60001", "FATURA ALTI İSKONTO", "AD", 1, -10, -10, 8, 0, 0, 0, 0 } });
Xls(@"C:\EFATURA\MAKBUZ\MAKBUZ.xls", "Sayfa1", new[] {
  new object[] { "Tarih", "Fatura No", "Müşteri Adı", "NAKİT", "KK" },
  new object[] { d, "M0001", "ÖRNEK BAKKAL", 100, null },
  new object[] { d, "M0002", "DENEME MARKET", 250.5, 49.5 },
  new object[] { d.AddDays(1), "M0003", "AYŞE DEMİR", null, 75 },
  new object[] { d.AddDays(1), "M0004", "ÇAĞLAR BÜFE", 1234.56, null },
  new object[] { d.AddDays(2), "M0005", "İNCİ GIDA", 10, 20 },
  new object[] { d.AddDays(2), "M0006", "ŞENOL KURUYEMİŞ", 60, null },
  new object[] { d.AddDays(3), "M0007", "GÜLER PASTANESİ", null, 330 } });
}
}
EOF
mcs -nologo -out:"$tmp/sample.exe" -r:System.Data -r:/usr/lib/mono/4.5/Mono.Data.Sqlite.dll -r:"$bin/NPOI.Core.dll" "$tmp/sample.cs" "$here/sample-files.cs"
MONO_PATH="$bin" mono "$tmp/sample.exe"
rm -rf "$tmp"
# The export of the manual Access step (DÖNÜŞTÜR) that AKTAR hands to the importer.
printf 'PEP0001 ...\r\nPEP0002 ...\r\nPEP0003 ...\r\n' > 'C:\EFATURA\FATURA.TXT'
# Mono's Shell checks that the file "C:\BILGI\DSOFT70\Dsoftw" exists, then runs it as the relative
# path C:/BILGI/DSOFT70/Dsoftw: both names lead to the importer stand-in.
mkdir -p C:/BILGI/DSOFT70
ln -s "$programs/Dsoftw" C:/BILGI/DSOFT70/Dsoftw
ln -s "$programs/Dsoftw" 'C:\BILGI\DSOFT70\Dsoftw'
# The other four tools' sample data (MC, Micros, Mikro, Trendyol).
sh "$here/make-sample-data-more.sh" .
