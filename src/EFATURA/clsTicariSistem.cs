/*
 * Shared database and formatting helpers for the invoicing screens. Most methods open a new
 * SqlConnection from a connection string on frmGiris: connStringTicariSistem for the working
 * database, connStringTicariSistemAna for the main one. Each runs one command, reads at most the
 * first row and closes the connection, mostly turning SQL errors into an empty string, false, 0 or
 * 1 rather than throwing. Beside these sit number formatters that keep a fixed count of fraction
 * digits, padding and cutting helpers, a value store in ZZZ_FATURA_PARAMETRELERI keyed by
 * parameter and company code, and status-code-to-Turkish-text translators. ExceleAktar fills an
 * Excel sheet through COM and falls back to Export2ExcelListView's tab-separated file when any
 * step throws.
 */
using System;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using System.Windows.Forms;
using System.Data;
using DevExpress.XtraEditors;
using Microsoft.Office.Interop.Excel;
using System.Drawing;
using System.Runtime.InteropServices;
using System.IO;
using DevExpress.XtraBars;

namespace EFatura
{
    /// <summary>
    /// Holds no instance state, so callers can create a new instance just to reach the instance
    /// methods; the static members need no instance at all.
    /// </summary>
    class clsTicariSistem
    {
        #region "SQL"

        /// <summary>
        /// Set to true when ExceleAktar starts and back to false once the sheet is filled and
        /// shown; it is static, so every instance and form sees the same value.
        /// </summary>
        public static bool excelAktarimiBasladimi = false;
        /// <summary>
        /// Static row counter that ExceleAktar resets to 0 after a successful export; nothing in
        /// this class raises it.
        /// </summary>
        public static int kacSatirExcelYazilacak = 0;

        public static string Sifrele(string data)
        {
            return data;
        }

        public static string SifreCoz(string data)
        {
            return data;
        }

        /// <summary>
        /// Turns text into its UTF-8 bytes and then into Base64, for example "abc" becomes "YWJj"
        /// and a non-ASCII letter contributes two bytes before encoding.
        /// </summary>
        public string base64Encode(string data)
        {
            try
            {
                byte[] encodedDataAsBytes = new byte[data.Length];
                encodedDataAsBytes = System.Text.Encoding.UTF8.GetBytes(data);

                string result = Convert.ToBase64String(encodedDataAsBytes);

                return result;
            }
            catch (Exception ex)
            {
                // Any failure, including a null input reaching data.Length, is rethrown as a plain
                // Exception carrying only the original message text, so callers lose the original
                // exception type.
                throw new Exception("base64Encode isleminde hata:" + ex.Message);
            }
        }

        /// <summary>
        /// Reverses base64Encode: the Base64 text is decoded to bytes, the UTF-8 decoder is asked
        /// for the exact char count first, and the chars are then written into an array of that
        /// size, so "YWJj" gives back "abc".
        /// </summary>
        public string base64Decode(string data)
        {
            try
            {
                System.Text.UTF8Encoding encoder = new System.Text.UTF8Encoding();
                System.Text.Decoder utf8Decode = encoder.GetDecoder();

                byte[] todecode_byte = Convert.FromBase64String(data);
                int charCount = utf8Decode.GetCharCount(todecode_byte, 0, todecode_byte.Length);
                char[] decoded_char = new char[charCount];
                utf8Decode.GetChars(todecode_byte, 0, todecode_byte.Length, decoded_char, 0);
                string result = new String(decoded_char);
                return result;
            }
            catch (Exception ex)
            {
                // Malformed Base64 (wrong length or illegal characters) raises a FormatException
                // inside FromBase64String, which ends up here with the method name prefixed to its
                // message.
                throw new Exception("base64Decode isleminde hata:" + ex.Message);
            }
        }

        /// <summary>
        /// Rewrites a numeric string with exactly uzunluk fraction digits, truncating rather than
        /// rounding, using frmGiris.clsParseDegeri as the output separator. For "12.5" with uzunluk
        /// 2: the separator is at index 2, the padded text is "12.50000", the integer part is "12",
        /// 8-2-1=5 exceeds 2, so two digits "50" are taken and "12" + separator + "50" is returned.
        /// </summary>
        public string sayiCevir(string sayi, int uzunluk)
        {
            string guncelMaliyet = "0";
            string guncelMaliyetKurus = "0";
            string yeniMaliyet = "0";
            // The configured separator is looked for first, but a '.' anywhere in the text
            // overrides it, so both "12,5" and "12.5" are split correctly.
            int ilkPozisyon = sayi.IndexOf(EFatura.frmGiris.clsParseDegeri);

            if (sayi.Contains('.'))
            {
                ilkPozisyon = sayi.IndexOf('.');
            }

            int uzunlukvarmi = 0;
            if (!(ilkPozisyon == -1))
            {
                try
                {
                    // Appending four zeros ensures enough characters exist after the separator to
                    // cut uzunluk digits from inputs like "3." or "3.1" (up to four padding
                    // digits).
                    sayi = sayi + "0000";
                    guncelMaliyet = (float.Parse(sayi.Substring(0, ilkPozisyon))).ToString();
                    // uzunlukvarmi estimates how many characters follow the separator by
                    // subtracting the reparsed integer part; it only matches the real count when
                    // float.Parse(...).ToString() keeps the same length as the original integer
                    // text.
                    uzunlukvarmi = sayi.Length - guncelMaliyet.Length - 1;
                    if (uzunlukvarmi > uzunluk)
                    {
                        // Enough digits are available, so exactly uzunluk characters right after
                        // the separator are kept; anything beyond is dropped, not rounded, e.g.
                        // "1.999" with 2 gives "1" + separator + "99".
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunluk);
                    }
                    else
                    {
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunlukvarmi);
                    }
                    yeniMaliyet = guncelMaliyet + EFatura.frmGiris.clsParseDegeri + guncelMaliyetKurus;
                }
                catch
                {
                    // Any exception while parsing the integer part or cutting the fraction (for
                    // instance Substring running past the end) yields zero with two fraction
                    // digits.
                    yeniMaliyet = "0" + EFatura.frmGiris.clsParseDegeri + "00";
                }

                return yeniMaliyet;
            }
            else if (ilkPozisyon == -1)
            {
                // A number with no separator gets two zero digits regardless of uzunluk, e.g. "7"
                // becomes "7" + separator + "00".
                return sayi + EFatura.frmGiris.clsParseDegeri + "00";
            }

            return sayi;
        }

        /// <summary>
        /// Same truncating logic as sayiCevir, but for a double, and the result always uses '.' as
        /// separator whatever the current culture. 3.14159 with uzunluk 2: ToString gives "3.14159"
        /// or "3,14159" depending on culture, the separator is at 1, the padded text has length 11,
        /// 11-1-1=9 exceeds 2, so "14" is kept and "3.14" is returned.
        /// </summary>
        public string sayiCevirAyracNokta(double doubleSayi, int uzunluk)
        {
            // Formatting uses the current thread culture, which is why both '.' and ',' are tried
            // as the separator below.
            string sayi = doubleSayi.ToString();

            string guncelMaliyet = "0";
            string guncelMaliyetKurus = "0";
            string yeniMaliyet = "0";
            int ilkPozisyon = sayi.IndexOf(".");
            if (ilkPozisyon == -1)
            {
                ilkPozisyon = sayi.IndexOf(',');
            }
            // This second check decides the final separator position; '.' wins when present,
            // otherwise ',' is used, replacing the value found just above.
            if (sayi.Contains('.'))
            {
                ilkPozisyon = sayi.IndexOf('.');
            }
            else
            {
                ilkPozisyon = sayi.IndexOf(',');
            }

            int uzunlukvarmi = 0;
            if (!(ilkPozisyon == -1))
            {
                try
                {
                    sayi = sayi + "0000";
                    guncelMaliyet = (float.Parse(sayi.Substring(0, ilkPozisyon))).ToString();
                    uzunlukvarmi = sayi.Length - guncelMaliyet.Length - 1;
                    if (uzunlukvarmi > uzunluk)
                    {
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunluk);
                    }
                    else
                    {
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunlukvarmi);
                    }
                    yeniMaliyet = guncelMaliyet + "." + guncelMaliyetKurus;
                }
                catch
                {
                    // Parsing or slicing failures collapse to "0.00" instead of propagating.
                    yeniMaliyet = "0.00";
                }

                return yeniMaliyet;
            }
            else if (ilkPozisyon == -1)
            {
                // Whole numbers such as 5.0, which print without a separator, come back as "5.00".
                return sayi + ".00";
            }

            return sayi;
        }

        /// <summary>
        /// String overload of the same routine for values that are already text; it accepts either
        /// '.' or ',' as input separator and always emits '.', e.g. "10,2" with 2 gives "10.20".
        /// </summary>
        public string sayiCevirAyracNokta(string doubleSayi, int uzunluk)
        {
            string sayi = doubleSayi;

            string guncelMaliyet = "0";
            string guncelMaliyetKurus = "0";
            string yeniMaliyet = "0";

            int ilkPozisyon = sayi.IndexOf(".");
            if (ilkPozisyon == -1)
            {
                ilkPozisyon = sayi.IndexOf(',');
            }
            if (sayi.Contains('.'))
            {
                ilkPozisyon = sayi.IndexOf('.');
            }
            else
            {
                ilkPozisyon = sayi.IndexOf(',');
            }

            int uzunlukvarmi = 0;
            if (!(ilkPozisyon == -1))
            {
                try
                {
                    sayi = sayi + "0000";
                    guncelMaliyet = (float.Parse(sayi.Substring(0, ilkPozisyon))).ToString();
                    uzunlukvarmi = sayi.Length - guncelMaliyet.Length - 1;
                    if (uzunlukvarmi > uzunluk)
                    {
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunluk);
                    }
                    else
                    {
                        guncelMaliyetKurus = sayi.Substring(ilkPozisyon + 1, uzunlukvarmi);
                    }
                    yeniMaliyet = guncelMaliyet + "." + guncelMaliyetKurus;
                }
                catch
                {
                    yeniMaliyet = "0.00";
                }

                return yeniMaliyet;
            }
            else if (ilkPozisyon == -1)
            {
                return sayi + ".00";
            }

            return sayi;
        }

        /// <summary>
        /// Drops the fraction by truncating toward zero and prints the result without decimals, so
        /// 7.9 gives "7" and -2.7 gives "-2".
        /// </summary>
        public string sayininTamKismi(double doubleSayi)
        {
            return Math.Truncate(doubleSayi).ToString("0");
        }

        /// <summary>
        /// Runs one non-query statement against the working database on its own connection. Only
        /// SqlException is caught: then the connection is closed and, if mesajCiksinmi is true, the
        /// server message is shown; otherwise the error is swallowed silently and the caller cannot
        /// tell success from failure.
        /// </summary>
        public void sqlCalistir(string sql, bool mesajCiksinmi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.ExecuteNonQuery();
                if (mesajCiksinmi)
                {
                    // The success dialog appears only after ExecuteNonQuery returned, so it
                    // confirms the statement completed without a SQL error.
                    MessageBox.Show("İşlem Yapıldı.", "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }

                conn.Close();
            }
            catch (SqlException xx)
            {
                conn.Close();
                if (mesajCiksinmi)
                {
                    MessageBox.Show(xx.Message, "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Same behaviour as sqlCalistir but against the main database named by
        /// connStringTicariSistemAna.
        /// </summary>
        public void sqlCalistirAnaDataBase(string sql, bool mesajCiksinmi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistemAna);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.ExecuteNonQuery();
                if (mesajCiksinmi)
                {
                    MessageBox.Show("İşlem Yapıldı.", "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }

                conn.Close();
            }
            catch (SqlException xx)
            {
                conn.Close();
                if (mesajCiksinmi)
                {
                    MessageBox.Show(xx.Message, "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Looks up the customer's own code for a stock item in MULTIKOD_TANIMLARI, matched by both
        /// stock code and customer code. Returns the first row's mcod_caristok_kod, or an empty
        /// string when no row matches or a SqlException occurs; null arguments are sent as empty
        /// strings.
        /// </summary>
        public string karsiStokKodu(string stokKodu, string musteriKodu)
        {
            string sonuc = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            string sql = "SELECT mcod_caristok_kod,mcod_caristok_ismi FROM MULTIKOD_TANIMLARI WHERE mcod_stokkod=@stokKodu AND mcod_carikod=@musteriKodu";
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@stokKodu", stokKodu ?? "");
                sqlComm.Parameters.AddWithValue("@musteriKodu", musteriKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["mcod_caristok_kod"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
                sonuc = "";
            }
            return sonuc;
        }

        /// <summary>
        /// Same lookup as karsiStokKodu but returns mcod_caristok_ismi, the customer-side item
        /// name; an empty string means no match or a SQL error.
        /// </summary>
        public string karsiStokAdi(string stokKodu, string musteriKodu)
        {
            string sonuc = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            string sql = "SELECT mcod_caristok_kod,mcod_caristok_ismi FROM MULTIKOD_TANIMLARI WHERE mcod_stokkod=@stokKodu AND mcod_carikod=@musteriKodu";
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@stokKodu", stokKodu ?? "");
                sqlComm.Parameters.AddWithValue("@musteriKodu", musteriKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["mcod_caristok_ismi"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
                sonuc = "";
            }
            return sonuc;
        }

        /// <summary>
        /// Overload of sqlCalistir whose dialogs show caller-supplied texts; on failure the server
        /// message is appended after mesajBasarisiz and a space.
        /// </summary>
        public void sqlCalistir(string sql, bool mesajCiksinmi, string mesajBasarili, string mesajBasarisiz)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.ExecuteNonQuery();
                if (mesajCiksinmi)
                {
                    MessageBox.Show(mesajBasarili, "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
                conn.Close();
            }
            catch (SqlException xx)
            {
                conn.Close();
                if (mesajCiksinmi)
                {
                    MessageBox.Show(mesajBasarisiz+" "+xx.Message, "...:::Bilgi:::...", MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        /// <summary>
        /// Reports whether the main database has a column with this name on a table with this name,
        /// by counting INFORMATION_SCHEMA.COLUMNS rows. The table is matched by name only, so a
        /// same-named table in any schema counts; any exception, not only SQL ones, yields false.
        /// </summary>
        public bool kolonVarmiAnaDatabase(string TabloAdi, string KolonAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistemAna);
            bool varmi = false;
            try
            {
                conn.Open();
                string sql = "SELECT COUNT(*) AS SAYI FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @tabloAdi AND COLUMN_NAME=@kolonAdi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@tabloAdi", TabloAdi ?? "");
                sqlComm.Parameters.AddWithValue("@kolonAdi", KolonAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                int sayi = 0;
                if (sqlDataReader.Read())
                {
                    sayi = int.Parse(sqlDataReader["SAYI"].ToString());
                    if (sayi > 0)
                    {
                        varmi = true;
                    }
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
            }
            return varmi;
        }        

        /// <summary>
        /// Checks the main database's INFORMATION_SCHEMA.TABLES for the name; views are listed
        /// there too, so a view with that name also yields true. Every error returns false.
        /// </summary>
        public bool tabloVarmiAnaDatabase(string TabloAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistemAna);
            bool varmi = false;
            try
            {
                conn.Open();
                string sql = "SELECT COUNT(*) AS SAYI FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @tabloAdi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@tabloAdi", TabloAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                int sayi = 0;
                if (sqlDataReader.Read())
                {
                    sayi = int.Parse(sqlDataReader["SAYI"].ToString());
                    if (sayi > 0)
                    {
                        varmi = true;
                    }
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
            }
            return varmi;
        } 

        /// <summary>
        /// Working-database counterpart of kolonVarmiAnaDatabase, with the same any-schema matching
        /// and false on any exception.
        /// </summary>
        public bool kolonVarmi(string TabloAdi, string KolonAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            bool varmi = false;
            try
            {
                conn.Open();
                string sql = "SELECT COUNT(*) AS SAYI FROM INFORMATION_SCHEMA.COLUMNS WHERE TABLE_NAME = @tabloAdi AND COLUMN_NAME=@kolonAdi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@tabloAdi", TabloAdi ?? "");
                sqlComm.Parameters.AddWithValue("@kolonAdi", KolonAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                int sayi = 0;
                if (sqlDataReader.Read())
                {
                    sayi = int.Parse(sqlDataReader["SAYI"].ToString());
                    if (sayi > 0)
                    {
                        varmi = true;
                    }
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
            }
            return varmi;
        }

        /// <summary>
        /// True when at least one user function with this specific name exists in the working
        /// database; the row content is ignored, only its presence matters, and any error yields
        /// false.
        /// </summary>
        public bool fonksiyonVarmi(string fonsiyonAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT * FROM INFORMATION_SCHEMA.ROUTINES WHERE ROUTINE_TYPE = 'FUNCTION' AND SPECIFIC_NAME=@fonksiyonAdi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@fonksiyonAdi", fonsiyonAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                bool varmi = false;
                if (sqlDataReader.Read())
                {
                    varmi = true;
                }
                else 
                {
                    varmi = false;
                }
                sqlDataReader.Close();
                conn.Close();
                return varmi;
            }
            catch
            {
                conn.Close();
                return false;
            }
        }

        /// <summary>
        /// Working-database counterpart of tabloVarmiAnaDatabase: a count above zero means true,
        /// errors mean false.
        /// </summary>
        public bool tabloVarmi(string TabloAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            bool varmi = false;
            try
            {
                conn.Open();
                string sql = "SELECT COUNT(*) AS SAYI FROM INFORMATION_SCHEMA.TABLES WHERE TABLE_NAME = @tabloAdi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@tabloAdi", TabloAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                int sayi = 0;
                if (sqlDataReader.Read())
                {
                    sayi = int.Parse(sqlDataReader["SAYI"].ToString());
                    if (sayi > 0)
                    {
                        varmi = true;
                    }
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
            }
            return varmi;
        }

        /// <summary>
        /// Searches dbo.sysobjects for an object of type 'TR' with this name, so only triggers
        /// match; a missing trigger and a failed query both give false.
        /// </summary>
        public bool triggerVarmi(string triggderAdi)
        {
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();

                string sql = "SELECT * FROM dbo.sysobjects WHERE Name = @triggerAdi AND type = 'TR'";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@triggerAdi", triggderAdi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                bool varmi = false;
                if (sqlDataReader.Read())
                {
                    varmi = true;
                }
                else 
                {
                    varmi = false;                    
                }
                sqlDataReader.Close();
                conn.Close();
                return varmi;
            }
            catch
            {
                conn.Close();
                return false;
            }
        }

        /// <summary>
        /// Finds a MUSTERI row whose tax number equals the argument once spaces are removed from
        /// the stored value. The argument itself is not stripped, so a caller passing "12 34" never
        /// matches a stored "1234" or "12 34"; pass the number without spaces.
        /// </summary>
        internal static bool cariVarmi(string vergiNumarasi)
        {
            bool varmi = false;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT * FROM MUSTERI WHERE REPLACE(VERGINUMARASI,' ','')=@vergiNumarasi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@vergiNumarasi", vergiNumarasi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    varmi = true;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
                varmi = false;
            }
            return varmi;
        }

        /// <summary>
        /// Returns MUSTERIKODU of the first customer whose space-stripped tax number matches, or an
        /// empty string on no match or any error; with several matches the row picked depends on
        /// the server, since the query has no ORDER BY.
        /// </summary>
        internal static string cariKoduBulVergiNodan(string vergiNumarasi)
        {
            string cariKodu = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT * FROM MUSTERI WHERE REPLACE(VERGINUMARASI,' ','')=@vergiNumarasi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@vergiNumarasi", vergiNumarasi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    cariKodu = sqlDataReader["MUSTERIKODU"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
                return cariKodu;
            }
            catch
            {
                conn.Close();
                cariKodu = "";
            }
            return cariKodu;
        }

        /// <summary>
        /// Same space-insensitive tax number test as cariVarmi, but against
        /// ZZZ_EFATURA_CARI_HESAPLAR instead of MUSTERI.
        /// </summary>
        internal static bool cariVarmi_ZZZ_EFATURA_CARI_HESAPLAR_VERGINUMARASI(string vergiNumarasi)
        {
            bool varmi = false;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT * FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE REPLACE(VERGINUMARASI,' ','')=@vergiNumarasi";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@vergiNumarasi", vergiNumarasi ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    varmi = true;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
                varmi = false;
            }
            return varmi;
        }

        /// <summary>
        /// Tests ZZZ_EFATURA_CARI_HESAPLAR for an exact MUSTERIKODU match; no trimming is applied,
        /// and any error reports false.
        /// </summary>
        internal static bool cariVarmi_ZZZ_EFATURA_CARI_HESAPLAR(string MUSTERIKODU)
        {
            bool varmi = false;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT * FROM ZZZ_EFATURA_CARI_HESAPLAR WHERE MUSTERIKODU=@musteriKodu";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@musteriKodu", MUSTERIKODU ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    varmi = true;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
                varmi = false;
            }
            return varmi;
        }

        /// <summary>
        /// Copies a ListView into a new Excel workbook: row 1 holds the column headers, each
        /// following row one item with its subitems in order. Excel stays hidden while cells are
        /// written and is shown only at the end; if creating Excel or writing any cell throws, the
        /// user is offered a save dialog and the same data goes through Export2ExcelListView.
        /// </summary>
        public void ExceleAktar(ListView lvList)
        {
           // Raised before any COM work so other code reading the static flag knows an export is
           // under way.
           excelAktarimiBasladimi = true;
           
            Microsoft.Office.Interop.Excel.Application xcelApp;
            Microsoft.Office.Interop.Excel.Workbook xcelWorkBook;
            Microsoft.Office.Interop.Excel.Worksheet xcelWorkSheet;
            try
            {
                // Creates the COM object by class id rather than by type, then casts it to the
                // Excel Application interface.
                xcelApp = (Microsoft.Office.Interop.Excel.Application)Activator.CreateInstance(System.Type.GetTypeFromCLSID(new Guid("00024500-0000-0000-C000-000000000046")));
                if (xcelApp == null)
                    throw new Exception("Excel Başlatılamadı. Excel Kurulu Olmaya Bilir.");
                xcelApp.Visible = false;
                xcelWorkBook = xcelApp.Workbooks.Add(1);
                xcelWorkSheet = (Microsoft.Office.Interop.Excel.Worksheet)xcelWorkBook.Worksheets[1];

                int sutun = 1;
                int satir = 1;

                // Header cells get a width derived from the ListView column's pixel width by
                // integer division by 6, so a 120-pixel column becomes 20 and anything under 6
                // pixels becomes 0.
                foreach (ColumnHeader itemColumn in lvList.Columns)
                {
                    ((Microsoft.Office.Interop.Excel.Range)xcelWorkSheet.Cells[satir, sutun]).ColumnWidth = (itemColumn.Width / 6);
                    ((Microsoft.Office.Interop.Excel.Range)xcelWorkSheet.Cells[satir, sutun]).Interior.Color = ColorTranslator.ToOle (Color.SkyBlue);
                    
                    ((Microsoft.Office.Interop.Excel.Range)xcelWorkSheet.Cells[satir, sutun]).Font.Name = "Tahoma";
                    ((Microsoft.Office.Interop.Excel.Range)xcelWorkSheet.Cells[satir, sutun]).Font.Size = 11;
                    xcelWorkSheet.Cells[satir, sutun] = itemColumn.Text;
                    sutun++;
                }
                // Data starts on row 2, directly below the headers.
                satir++;
                foreach (ListViewItem item in lvList.Items)
                {
                    sutun = 1;
                    // Cells are written per subitem, so an item with fewer subitems than there are
                    // columns simply leaves the cells on its right empty.
                    foreach (ListViewItem.ListViewSubItem subItem in item.SubItems)
                    {
                        xcelWorkSheet.Cells[satir, sutun] = subItem.Text;
                        // Only odd sheet rows are shaded; since the first item lands on row 2, the
                        // first item is plain, the second (row 3) is silver, and so on
                        // alternately.
                        if ((satir % 2) == 1)
                        {
                            ((Microsoft.Office.Interop.Excel.Range)xcelWorkSheet.Cells[satir, sutun]).Interior.Color = ColorTranslator.ToOle(Color.Silver);
                        }

                        sutun++;
                    }
                    satir++;
                }

                // Showing Excel only now hands the finished workbook to the user; the flags are
                // then reset for the next export.
                xcelApp.Visible = true;
                excelAktarimiBasladimi = false;
                kacSatirExcelYazilacak = 0;
                MessageBox.Show("Aktarım Tamamlandı", "Bilgi", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1);
            }
            catch
            {
                // Any failure in the COM path, including Excel not being installed, ends up here,
                // and the file export runs only if the user confirms a non-empty file name.
                SaveFileDialog saveFileDialog = new SaveFileDialog();
                saveFileDialog.Filter = "Excel Dosyası (*.xls)|*.xls";
                if (saveFileDialog.ShowDialog() == DialogResult.OK)
                {
                    if (saveFileDialog.FileName != "")
                    {
                        Export2ExcelListView(lvList, saveFileDialog.FileName);
                    }
                }
            }            
        }

        /// <summary>
        /// Writes the ListView as tab-separated text with the system default ANSI encoding,
        /// overwriting any existing file. Each header and cell is written after a tab, so every
        /// line starts with a tab: columns "A","B" become "\tA\tB", and a spreadsheet opening the
        /// file shows an empty first column.
        /// </summary>
        public void Export2ExcelListView(ListView lvList, string dosyaAdi)
        {
            try
            {
                StreamWriter sw = new StreamWriter(dosyaAdi.Trim(), false, System.Text.Encoding.Default);
                sw.AutoFlush = true;
                int i = 0;
                for (i = 0; i < lvList.Columns.Count; i++)
                {
                    // A header that cannot be read is skipped without stopping the export.
                    try
                    {
                        string Baslik = "\t" + lvList.Columns[i].Text.ToString();
                        sw.Write(Baslik);
                    }
                    catch (Exception)
                    {
                    }
                }
                // The header line ends with a bare "\n", while data rows below end with
                // WriteLine's platform newline.
                sw.Write("\n");
                int x = 0; string item;
                for (x = 0; x < lvList.Items.Count; x++)
                {
                    item = "";
                    for (i = 0; i < lvList.Columns.Count; i++)
                    {
                        try
                        {
                            // Reading a subitem past the item's last one throws and is swallowed,
                            // so a row with two subitems under four columns is written as just two
                            // tab-prefixed cells.
                            item = item + "\t" + lvList.Items[x].SubItems[i].Text.ToString();
                        }
                        catch (Exception)
                        {
                        }
                    }

                    sw.WriteLine(item);
                }
                sw.Close();
                // The completion message appears only if the file really exists after writing;
                // write errors surface through the outer catch as a dialog instead.
                FileInfo f = new FileInfo(dosyaAdi.Trim());
                if (f.Exists)
                    MessageBox.Show("İşlem Tamamlandı", "Excel e Dosya Oluşturma", MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception Ex)
            {
                MessageBox.Show(Ex.Message, "Excel Olusturma Hatası");
            }

        }

        /// <summary>
        /// Returns the next document number for a series: the highest FISNO in ZZZ_FISNO for that
        /// series, for the logged-in company or for rows with no company, plus one. The document
        /// type filter is 'IRSALIYE' for EIRSALIYE and 'FATURA' for every other enum value. With no
        /// rows ISNULL yields 0 and the result is 1; with 41 stored it is 42.
        /// </summary>
        public long sonGibKaldigiSira(string evrakSeri, eIslemBelgeSenaryoTipi faturaIrsaliye)
        {
            long sonuc = 0;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT ISNULL(MAX(FISNO),0) AS SIRA FROM ZZZ_FISNO WHERE EVRAKSERI=@evrakSeri AND (SIRKETKODU=@sirketKodu OR SIRKETKODU IS NULL) AND EVRAKTIPI='FATURA'";
                if (faturaIrsaliye == eIslemBelgeSenaryoTipi.EIRSALIYE)
                {
                    sql = "SELECT ISNULL(MAX(FISNO),0) AS SIRA FROM ZZZ_FISNO WHERE EVRAKSERI=@evrakSeri AND (SIRKETKODU=@sirketKodu OR SIRKETKODU IS NULL) AND EVRAKTIPI='IRSALIYE'";
                }
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@evrakSeri", evrakSeri ?? "");
                sqlComm.Parameters.AddWithValue("@sirketKodu", EFatura.frmGiris.sirketKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    // The aggregate query always returns one row, so this branch always runs; the
                    // 0 initial value would only remain if it did not.
                    sonuc = long.Parse(sqlDataReader["SIRA"].ToString()) + 1;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException xhx)
            {
                conn.Close();
                // A SQL error returns 1 after showing the message, so numbering restarts at 1
                // rather than stopping the caller.
                sonuc = 1;
                MessageBox.Show("sonGibKaldigiSira Hatası"+xhx.Message);
            }
            return sonuc;
        }

        /// <summary>
        /// Same next-number rule but taken from the highest GIBSIRA in ZZZ_E_FATURA_DETAYLARI for
        /// the series, without any company or document type filter; empty series give 1.
        /// </summary>
        public long sonGibKaldigiSiraEski(string evrakSeri)
        {
            long sonuc = 0;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT ISNULL(MAX(GIBSIRA),0) AS SIRA FROM ZZZ_E_FATURA_DETAYLARI WHERE GIBSERI=@evrakSeri";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@evrakSeri", evrakSeri ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = long.Parse(sqlDataReader["SIRA"].ToString()) + 1;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException xhx)
            {
                conn.Close();
                sonuc = 1;
                MessageBox.Show("sonGibKaldigiSira Hatası" + xhx.Message);
            }
            return sonuc;
        }

        /// <summary>
        /// Reads one value by splicing the pieces into "SELECT TOP n column AS SONUC FROM table
        /// filter". whereCumlesi must carry its own WHERE keyword or be empty, e.g. (1, "ADI",
        /// "MUSTERI", "WHERE KOD='X'") builds "SELECT TOP 1 ADI AS SONUC FROM MUSTERI WHERE
        /// KOD='X'". Only the first row is read; no row gives an empty string.
        /// </summary>
        public string tablodanKolonOku(int topSayi, string kolon, string tabloAdi, string whereCumlesi)
        {
            string sonuc = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT TOP " + topSayi + " " + kolon + " AS SONUC FROM " + tabloAdi + " " + whereCumlesi + "";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();

                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["SONUC"].ToString();
                }

                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException xx)
            {
                conn.Close();
                sonuc = "";
                // On a SQL error the dialog lists the column, table and filter followed by the
                // server message, and an empty string is returned.
                MessageBox.Show("tablodanKolonOku KODU Hatası " + kolon + " " + tabloAdi + " " + whereCumlesi + xx.Message);
            }
            return sonuc;
        }

        /// <summary>
        /// Same single-value read as the overload above but with no TOP clause; the server may
        /// return many rows, yet only the first is read.
        /// </summary>
        public string tablodanKolonOku(string kolon, string tabloAdi, string whereCumlesi)
        {
            string sonuc = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT " + kolon + " AS SONUC FROM " + tabloAdi + " " + whereCumlesi + "";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();

                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["SONUC"].ToString();
                }

                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException xx)
            {
                conn.Close();
                sonuc = "";
                MessageBox.Show("tablodanKolonOku KODU Hatası " + kolon + " " + tabloAdi + " " + whereCumlesi + xx.Message);
            }
            return sonuc;
        }

        /// <summary>
        /// Returns the last length characters; length larger than the text or negative makes
        /// Substring throw, and a null param throws as well.
        /// </summary>
        public static string sagdanOku(string param, int length)
        {
            return param.Substring(param.Length - length, length);
        }

        /// <summary>
        /// Returns the first length characters, or the whole text when it is shorter, so ("abc", 5)
        /// gives "abc" with no padding.
        /// </summary>
        public static string soldanOku(string param, int length)
        {
            string result;
            if (param.Length < length)
            {
                result = param.Substring(0, param.Length);
            }
            else 
            {
                result = param.Substring(0, length);
            }
            return result;
        }

        /// <summary>
        /// Right-aligns by prefixing a fixed run of spaces and keeping the last length characters:
        /// ("42", 5) gives "   42", and ("12345", 3) gives "345". Lengths beyond the text plus that
        /// run make Substring throw.
        /// </summary>
        public static string sagdanOkuSagaDayali(string param, int length)
        {
            param = "                                                                                 " + param;
            return param.Substring(param.Length - length, length);
        }

        /// <summary>
        /// Left-aligns by appending a fixed run of spaces and cutting to length: ("ab", 4) gives
        /// "ab  ", ("abcdef", 3) gives "abc". If length exceeds the padded text, the whole padded
        /// string is returned and is shorter than requested.
        /// </summary>
        public static string soldanOkuSolaDayali(string param, int length)
        {
            param = param +"                                                                             ";
            string result;
            if (param.Length < length)
            {
                result = param.Substring(0, param.Length);
            }
            else
            {
                result = param.Substring(0, length);
            }
            return result;
        }

        /// <summary>
        /// Asks the scalar function dbo.fn_VergiYuzde in the working database for the percentage
        /// tied to this integer code and parses it as a double with the current culture. Any
        /// failure, including a missing function or an unparsable value, returns 0.
        /// </summary>
        public double mikrokdvOraniKarsiligi(int mikroKDVParametresi)
        {
            double mikroKDV = 0;
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                string sql = "SELECT dbo.fn_VergiYuzde(" + mikroKDVParametresi + ") AS KDVORANI";
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();

                if (sqlDataReader.Read())
                {
                    mikroKDV = double.Parse(sqlDataReader["KDVORANI"].ToString());
                }

                sqlDataReader.Close();
                conn.Close();
            }
            catch
            {
                conn.Close();
                mikroKDV = 0;
            }
            return mikroKDV;
        }

        /// <summary>
        /// Stores a parameter for a company: an existing PARAMETRE and SIRKETKODU pair is updated,
        /// otherwise a new row is inserted. The existence test runs on its own connection through
        /// sistemParametreVarmi before this command; SQL errors are swallowed, so a failed save is
        /// invisible to the caller.
        /// </summary>
        public static void sistemParametreKaydet(string parametre, string deger, string sirketKodu)
        {
            string sql = "";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                if (sistemParametreVarmi(parametre, sirketKodu))
                {
                    sql = "UPDATE ZZZ_FATURA_PARAMETRELERI SET DEGER=@deger WHERE PARAMETRE=@parametre AND SIRKETKODU=@sirketKodu";
                }
                else 
                {
                    sql = "INSERT INTO ZZZ_FATURA_PARAMETRELERI(PARAMETRE,DEGER,SIRKETKODU) VALUES(@parametre,@deger,@sirketKodu)";
                }
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@parametre", parametre ?? "");
                sqlComm.Parameters.AddWithValue("@deger", deger ?? "");
                sqlComm.Parameters.AddWithValue("@sirketKodu", sirketKodu ?? "");
                sqlComm.ExecuteNonQuery();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
            }
        }

        /// <summary>
        /// True when at least one row exists for the parameter and company; use it to tell a stored
        /// empty value apart from a missing one, since sistemParametreOku returns "" for both.
        /// </summary>
        public static bool sistemParametreVarmi(string parametre, string sirketKodu)
        {
            bool sonuc = false;
            string sql = "SELECT DEGER FROM ZZZ_FATURA_PARAMETRELERI WHERE PARAMETRE=@parametre AND SIRKETKODU=@sirketKodu";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@parametre", parametre ?? "");
                sqlComm.Parameters.AddWithValue("@sirketKodu", sirketKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = true;
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
            }
            return sonuc;
        }

        /// <summary>
        /// Returns DEGER for the parameter and company from the first matching row, or an empty
        /// string when none exists or a SQL error occurs.
        /// </summary>
        public static string sistemParametreOku(string parametre, string sirketKodu)
        {
            string sonuc = "";
            string sql = "SELECT DEGER FROM ZZZ_FATURA_PARAMETRELERI WHERE PARAMETRE=@parametre AND SIRKETKODU=@sirketKodu";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@parametre", parametre ?? "");
                sqlComm.Parameters.AddWithValue("@sirketKodu", sirketKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["DEGER"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
            }
            return sonuc;
        }

        /// <summary>
        /// Reads a parameter without filtering by company, so when several companies store it the
        /// value of whichever row the server returns first is used.
        /// </summary>
        public static string sistemParametreOkuEski(string parametre)
        {
            string sonuc = "";
            string sql = "SELECT DEGER FROM ZZZ_FATURA_PARAMETRELERI WHERE PARAMETRE=@parametre";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistem);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@parametre", parametre ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["DEGER"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
            }
            catch (SqlException)
            {
                conn.Close();
            }
            return sonuc;
        }

        /// <summary>
        /// Translates a unit name into its UC code from ZZZ_EFATURA_STOK_BIRIMLERI in the main
        /// database. The column is aliased "deger" but read as "DEGER"; the reader's name lookup
        /// falls back to a case-insensitive match, so this works. An unknown name yields "NIU".
        /// </summary>
        public string mikroUBLBirimKoduOku(string birimKodu)
        {
            string sonuc = "";
            string sql = "SELECT unit_UC_kod as deger FROM ZZZ_EFATURA_STOK_BIRIMLERI WHERE unit_ismi=@birimKodu";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistemAna);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@birimKodu", birimKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["DEGER"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
                // The default is applied only after a successful query; a SqlException skips this
                // line and the method returns an empty string instead of "NIU".
                sonuc = degerBosIse(sonuc, "NIU");
            }
            catch (SqlException)
            {
                conn.Close();
            }
            return sonuc;
        }

        /// <summary>
        /// Reverse of mikroUBLBirimKoduOku: maps a UC code back to its unit name, defaulting to
        /// "ADET" when no row matches; a SQL error again returns an empty string without the
        /// default.
        /// </summary>
        public string mikroUBLBirimKoduOkuTurkce(string birimKodu)
        {
            string sonuc = "";
            string sql = "SELECT unit_ismi as deger FROM ZZZ_EFATURA_STOK_BIRIMLERI WHERE unit_UC_kod=@birimKodu";
            SqlConnection conn = new SqlConnection(EFatura.frmGiris.connStringTicariSistemAna);
            try
            {
                conn.Open();
                SqlCommand sqlComm = new SqlCommand(sql, conn);
                sqlComm.Parameters.AddWithValue("@birimKodu", birimKodu ?? "");
                SqlDataReader sqlDataReader = sqlComm.ExecuteReader();
                if (sqlDataReader.Read())
                {
                    sonuc = sqlDataReader["deger"].ToString();
                }
                sqlDataReader.Close();
                conn.Close();
                sonuc = degerBosIse(sonuc, "ADET");
            }
            catch (SqlException)
            {
                conn.Close();
            }
            return sonuc;
        }

        /// <summary>
        /// Substitutes the fallback only for null or the empty string; whitespace-only text such as
        /// " " is returned unchanged.
        /// </summary>
        public string degerBosIse(string deger, string degerBosIseDonecekDeger)
        {
            string sonuc = deger;
            if (deger == "" || deger == null)
            {
                sonuc = degerBosIseDonecekDeger; 
            }
            return sonuc;
        }

        public bool degerBosIse(bool deger, bool degerBosIseDonecekDeger)
        {
            bool sonuc = deger;
            if (deger.ToString() == "")
            {
                sonuc = degerBosIseDonecekDeger;
            }
            return sonuc;
        }

        public float degerBosIse(float deger, float degerBosIseDonecekDeger)
        {
            float sonuc = deger;
            if (deger.ToString() == "")
            {
                sonuc = degerBosIseDonecekDeger;
            }
            return sonuc;
        }

        /// <summary>
        /// Maps a status code to Turkish display text by exact, case-sensitive match; any other
        /// value, including null or lower-case codes, gives "TANIMSIZ". "SEND" and "CHECK" share
        /// the same text.
        /// </summary>
        public string sistemCevaplari(string MESAJ)
        {
            string sonuc = "TANIMSIZ";
            switch (MESAJ)
            {
                case "PROCESSING":
                    sonuc = "İşleniyor";
                    break;
                case "FAILED":
                    sonuc = "Başarısız oldu";
                    break;
                case "SUCCEED":
                    sonuc = "Başarıyla işlendi";
                    break;
                case "WAIT_SYSTEM_RESPONSE":
                    sonuc = "Sistem yanıtı bekleniyor";
                    break;
                case "WAIT_APPLICATION_RESPONSE":
                    sonuc = "Fatura yanıtı bekleniyor";
                    break;
                case "LOAD":
                    sonuc = "Fatura yükleme";
                    break;
                case "PACKAGE":
                    sonuc = "Fatura Paketleme";
                    break;
                case "SIGN":
                    sonuc = "Fatura İmzalama";
                    break;
                case "SEND":
                    sonuc = "Fatura Gönderimi";
                    break;
                case "RECEIVE":
                    sonuc = "Fatura Alımı";
                    break;
                case "ACCEPTED":
                    sonuc = "Giden Ticari Fatura Kabul";
                    break;
                case "REJECTED":
                    sonuc = "Giden Ticari Fatura Red";
                    break;
                case "ACCEPT":
                    sonuc = "Gelen Ticari Fatura Kabul";
                    break;
                case "REJECT":
                    sonuc = "Gelen Ticari Fatura Red";
                    break;
                case "CHECK":
                    sonuc = "Fatura Gönderimi";
                    break;
                default:
                    sonuc = "TANIMSIZ";
                    break;
            }
            return sonuc;
        }

        /// <summary>
        /// Two-level lookup: STATUS picks the group and MESAJ the text inside it, e.g. ("LOAD",
        /// "FAILED") gives the load-error text. A STATUS outside LOAD, SEND, ACCEPTED, REJECTED,
        /// ACCEPT and REJECT, or a MESAJ not listed for it, yields "TANIMSIZ".
        /// </summary>
        public string sistemAltCevaplari(string STATUS, string MESAJ)
        {
            string sonuc = "TANIMSIZ";
            if (STATUS == "LOAD")
            {
                switch (MESAJ)
                {
                    case "SUCCEED":
                        sonuc = "Fatura Yükleme Başarılı";
                        break;
                    case "FAILED":
                        sonuc = "Fatura Yükleme Hatalı";
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            else if (STATUS == "SEND")
            {
                switch (MESAJ)
                {
                    case "PROCESSING":
                        sonuc = "Fatura Gönderimi Yapılıyor";
                        break;
                    case "SUCCEED":
                        sonuc = "Başarıyla işlendi";
                        break;
                    case "FAILED":
                        sonuc = "Fatura Gönderiminde Hata Alındı";
                        break;
                    // Both waiting codes under SEND map to the same sentence, so the display
                    // cannot tell them apart.
                    case "WAIT_SYSTEM_RESPONSE":
                        sonuc = "Fatura GIB e gönderildi GIB den faturanın alındığına dair sistem yanıtı bekleniyor";
                        break;
                    case "WAIT_GIB_RESPONSE":
                        sonuc = "Fatura GIB e gönderildi GIB den faturanın alındığına dair sistem yanıtı bekleniyor";
                        break;
                    case "WAIT_APPLICATION_RESPONSE":
                        sonuc = "Ticari Fatura Alıcıdan Cevap Bekleniyor";
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            else if (STATUS == "ACCEPTED")
            {
                // Under ACCEPTED, REJECTED, ACCEPT and REJECT only SUCCEED has a text; every other
                // message for these states falls to "TANIMSIZ".
                switch (MESAJ)
                {
                    case "SUCCEED":
                        sonuc = "Gönderilmiş olan Ticari Fatura alıcı tarafından kabul edilmiştir ve alıcının kabul yanıtı gönderen tarafa başarılı şekilde ulaşmıştır."; 
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            else if (STATUS == "REJECTED")
            {
                switch (MESAJ)
                {
                    case "SUCCEED":
                        sonuc = "Gönderilmiş olan Ticari Fatura alıcı tarafından red edilmiştir ve alıcının red yanıtı gönderen tarafa başarılı şekilde ulaşmıştır.";
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            else if (STATUS == "ACCEPT")
            {
                switch (MESAJ)
                {
                    case "SUCCEED":
                        sonuc = "Gelen ticari Ticari Fatura tarafından kabul edilmiştir ve alıcının Kabul yanıtı göndericiye tarafa başarılı şekilde ulaşmıştır."; 
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            else if (STATUS == "REJECT")
            {
                switch (MESAJ)
                {
                    case "SUCCEED":
                        sonuc = "Gelen ticari Ticari Fatura tarafından red edilmiştir ve alıcının red yanıtı göndericiye tarafa başarılı şekilde ulaşmıştır."; 
                        break;
                    default:
                        sonuc = "TANIMSIZ";
                        break;
                }
            }
            return sonuc;
        }
        #endregion
    }
}
