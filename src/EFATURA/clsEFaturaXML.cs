/*
 * Builds a UBL-TR invoice as text by string concatenation, without an XML writer.
 * EFaturaXMLOlustur writes the header, both parties, the document totals and one InvoiceLine per
 * list entry, calling Taraf for each party and VergiAlt for each VAT subtotal. Every
 * caller-supplied value passes through XmlMetin. Optional values go through Eleman, which drops
 * the element when the value is null or empty. The nested classes carry the input as plain
 * strings, so number and date formats are whatever the caller filled in, and nothing is kept
 * between calls.
 */
using System.Collections.Generic;
using System.Security;

namespace EFatura
{
    /// <summary>
    /// Produces UBL-TR invoice XML from header and line data, in the way clsEIrsaliye produces a
    /// despatch advice: values are strings already in the form the XML expects (amounts with a dot),
    /// written after escaping. Optional elements are written only when their value is filled.
    /// </summary>
    public class clsEFaturaXML
    {
        #region XmlOlusturma
        /// <summary>
        /// Builds the invoice as one XML string, elements in schema order. LineCountNumeric is the
        /// number of lines; line IDs follow the list position.
        /// </summary>
        public string EFaturaXMLOlustur(EFaturaUst ustBilgi, List<EFaturaKalemler> FaturaKalemleri)
        {
            string sXML = "";
            // The currency is escaped once here and reused as DocumentCurrencyCode and as the
            // currencyID attribute of every amount, so all amounts in the document share one
            // currency.
            string para = XmlMetin(ustBilgi.ParaBirimi);

            // The default namespace is Invoice-2, so the root belongs to it; the cbc and cac
            // prefixes declared here must match those used on every later line.
            sXML = sXML + "<Invoice xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\" xmlns:cac=\"urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2\" xmlns:xades=\"http://uri.etsi.org/01903/v1.3.2#\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:ext=\"urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2\" xmlns:ds=\"http://www.w3.org/2000/09/xmldsig#\" xsi:schemaLocation=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2 UBL-Invoice-2.1.xsd\" xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:Invoice-2\">\n";
            // Version and customization are fixed values, not taken from the header data.
            sXML = sXML + "     <cbc:UBLVersionID>2.1</cbc:UBLVersionID>\n";
            sXML = sXML + "     <cbc:CustomizationID>TR1.2</cbc:CustomizationID>\n";
            sXML = sXML + "     <cbc:ProfileID>" + XmlMetin(ustBilgi.ProfileID) + "</cbc:ProfileID>\n";
            sXML = sXML + "     <cbc:ID>" + XmlMetin(ustBilgi.ID) + "</cbc:ID>\n";
            // The document is always written as an original, never as a copy.
            sXML = sXML + "     <cbc:CopyIndicator>false</cbc:CopyIndicator>\n";
            sXML = sXML + "     <cbc:UUID>" + XmlMetin(ustBilgi.UUID) + "</cbc:UUID>\n";
            sXML = sXML + "     <cbc:IssueDate>" + XmlMetin(ustBilgi.FaturaTarihi) + "</cbc:IssueDate>\n";
            // IssueTime is optional: a null or empty FaturaSaati leaves it out rather than writing
            // an empty element.
            sXML = sXML + Eleman("     ", "cbc:IssueTime", ustBilgi.FaturaSaati);
            sXML = sXML + "     <cbc:InvoiceTypeCode>" + XmlMetin(ustBilgi.FaturaTipKodu) + "</cbc:InvoiceTypeCode>\n";
            sXML = sXML + Eleman("     ", "cbc:Note", ustBilgi.BelgeDipNot);
            sXML = sXML + "     <cbc:DocumentCurrencyCode>" + para + "</cbc:DocumentCurrencyCode>\n";
            // Counted from the list rather than from the header, so it matches the InvoiceLine
            // elements written below; an empty list gives 0 and no lines.
            sXML = sXML + "     <cbc:LineCountNumeric>" + FaturaKalemleri.Count + "</cbc:LineCountNumeric>\n";

            sXML = sXML + "     <cac:AccountingSupplierParty>\n";
            // Supplier and customer go through the same Taraf builder, so both parties get the
            // same element layout and the same VKN/TCKN choice.
            sXML = sXML + Taraf(ustBilgi.GondericiVergiNumarasi, ustBilgi.GondericiUnvan, ustBilgi.GondericiAdres, ustBilgi.GondericiIlce, ustBilgi.GondericiSehir, ustBilgi.GondericiPostaKodu, ustBilgi.GondericiUlkeAdi, ustBilgi.GondericiVergiDairesi, ustBilgi.GondericiTelefon, ustBilgi.GondericiEposta);
            sXML = sXML + "     </cac:AccountingSupplierParty>\n";
            sXML = sXML + "     <cac:AccountingCustomerParty>\n";
            sXML = sXML + Taraf(ustBilgi.AliciVergiNumarasi, ustBilgi.AliciUnvan, ustBilgi.AliciAdres, ustBilgi.AliciIlce, ustBilgi.AliciSehir, ustBilgi.AliciPostaKodu, ustBilgi.AliciUlkeAdi, ustBilgi.AliciVergiDairesi, ustBilgi.AliciTelefon, ustBilgi.AliciEposta);
            sXML = sXML + "     </cac:AccountingCustomerParty>\n";

            // One TaxSubtotal for each VAT rate of the document.
            sXML = sXML + "     <cac:TaxTotal>\n";
            // The total is copied from ToplamVergi, not summed from Vergiler, so the subtotals
            // written below are not compared with it here.
            sXML = sXML + "         <cbc:TaxAmount currencyID=\"" + para + "\">" + XmlMetin(ustBilgi.ToplamVergi) + "</cbc:TaxAmount>\n";
            // An empty Vergiler list leaves TaxTotal holding only its TaxAmount.
            foreach (EFaturaVergi vergi in ustBilgi.Vergiler)
            {
                sXML = sXML + VergiAlt("         ", para, vergi.Matrah, vergi.VergiTutari, vergi.Oran);
            }
            sXML = sXML + "     </cac:TaxTotal>\n";

            sXML = sXML + "     <cac:LegalMonetaryTotal>\n";
            // LineExtensionAmount and TaxExclusiveAmount both take MalHizmetToplam, and
            // TaxInclusiveAmount and PayableAmount both take OdenecekTutar, so the header supplies
            // just these two totals.
            sXML = sXML + "         <cbc:LineExtensionAmount currencyID=\"" + para + "\">" + XmlMetin(ustBilgi.MalHizmetToplam) + "</cbc:LineExtensionAmount>\n";
            sXML = sXML + "         <cbc:TaxExclusiveAmount currencyID=\"" + para + "\">" + XmlMetin(ustBilgi.MalHizmetToplam) + "</cbc:TaxExclusiveAmount>\n";
            sXML = sXML + "         <cbc:TaxInclusiveAmount currencyID=\"" + para + "\">" + XmlMetin(ustBilgi.OdenecekTutar) + "</cbc:TaxInclusiveAmount>\n";
            sXML = sXML + "         <cbc:PayableAmount currencyID=\"" + para + "\">" + XmlMetin(ustBilgi.OdenecekTutar) + "</cbc:PayableAmount>\n";
            sXML = sXML + "     </cac:LegalMonetaryTotal>\n";

            for (int z = 0; z < FaturaKalemleri.Count; z++)
            {
                EFaturaKalemler kalem = FaturaKalemleri[z];
                sXML = sXML + "     <cac:InvoiceLine>\n";
                // Line numbers come from the list index plus one: with three entries the IDs are
                // 1, 2 and 3, matching a LineCountNumeric of 3.
                sXML = sXML + "         <cbc:ID>" + (z + 1).ToString() + "</cbc:ID>\n";
                // BirimKoduUlusal goes into the unitCode attribute as given; no mapping of unit
                // names to codes happens here.
                sXML = sXML + "         <cbc:InvoicedQuantity unitCode=\"" + XmlMetin(kalem.BirimKoduUlusal) + "\">" + XmlMetin(kalem.Miktar) + "</cbc:InvoicedQuantity>\n";
                sXML = sXML + "         <cbc:LineExtensionAmount currencyID=\"" + para + "\">" + XmlMetin(kalem.SatirTutari) + "</cbc:LineExtensionAmount>\n";
                sXML = sXML + "         <cac:TaxTotal>\n";
                sXML = sXML + "             <cbc:TaxAmount currencyID=\"" + para + "\">" + XmlMetin(kalem.VergiTutari) + "</cbc:TaxAmount>\n";
                // The line's own subtotal uses SatirTutari as its taxable amount, so a line's VAT
                // base is its extension amount.
                sXML = sXML + VergiAlt("             ", para, kalem.SatirTutari, kalem.VergiTutari, kalem.VergiOrani);
                sXML = sXML + "         </cac:TaxTotal>\n";
                sXML = sXML + "         <cac:Item>\n";
                // The customer's own name and code for the item, where it has them.
                sXML = sXML + Eleman("             ", "cbc:Description", kalem.AliciStokAdi);
                sXML = sXML + "             <cbc:Name>" + XmlMetin(kalem.StokAdi) + "</cbc:Name>\n";
                // BuyersItemIdentification is written only for a filled AliciStokKodu, while
                // SellersItemIdentification below is always written, even when StokKodu is empty.
                if (!string.IsNullOrEmpty(kalem.AliciStokKodu))
                {
                    sXML = sXML + "             <cac:BuyersItemIdentification>\n";
                    sXML = sXML + "                 <cbc:ID>" + XmlMetin(kalem.AliciStokKodu) + "</cbc:ID>\n";
                    sXML = sXML + "             </cac:BuyersItemIdentification>\n";
                }
                sXML = sXML + "             <cac:SellersItemIdentification>\n";
                sXML = sXML + "                 <cbc:ID>" + XmlMetin(kalem.StokKodu) + "</cbc:ID>\n";
                sXML = sXML + "             </cac:SellersItemIdentification>\n";
                sXML = sXML + "         </cac:Item>\n";
                sXML = sXML + "         <cac:Price>\n";
                sXML = sXML + "             <cbc:PriceAmount currencyID=\"" + para + "\">" + XmlMetin(kalem.Fiyat) + "</cbc:PriceAmount>\n";
                sXML = sXML + "         </cac:Price>\n";
                sXML = sXML + "     </cac:InvoiceLine>\n";
            }
            sXML = sXML + "</Invoice>\n";
            return sXML;
        }

        // A party: VKN (10 digits) or TCKN (11, with the person's name), name, address, tax office, contact.
        private static string Taraf(string vergiNo, string unvan, string adres, string ilce, string sehir, string postaKodu, string ulke, string vergiDairesi, string telefon, string eposta)
        {
            // Only the length decides the scheme: 11 characters give TCKN, while 10, any other
            // length and null give VKN; the characters themselves are not checked.
            bool tckn = vergiNo != null && vergiNo.Length == 11;
            string sXML = "";
            sXML = sXML + "         <cac:Party>\n";
            sXML = sXML + "             <cac:PartyIdentification>\n";
            sXML = sXML + "                 <cbc:ID schemeID=\"" + (tckn ? "TCKN" : "VKN") + "\">" + XmlMetin(vergiNo) + "</cbc:ID>\n";
            sXML = sXML + "             </cac:PartyIdentification>\n";
            sXML = sXML + "             <cac:PartyName>\n";
            sXML = sXML + "                 <cbc:Name>" + XmlMetin(unvan) + "</cbc:Name>\n";
            sXML = sXML + "             </cac:PartyName>\n";
            sXML = sXML + "             <cac:PostalAddress>\n";
            // StreetName and PostalZone are optional, but CitySubdivisionName, CityName and the
            // country name are always written, left empty when their value is null or empty.
            sXML = sXML + Eleman("                 ", "cbc:StreetName", adres);
            sXML = sXML + "                 <cbc:CitySubdivisionName>" + XmlMetin(ilce) + "</cbc:CitySubdivisionName>\n";
            sXML = sXML + "                 <cbc:CityName>" + XmlMetin(sehir) + "</cbc:CityName>\n";
            sXML = sXML + Eleman("                 ", "cbc:PostalZone", postaKodu);
            sXML = sXML + "                 <cac:Country>\n";
            sXML = sXML + "                     <cbc:Name>" + XmlMetin(ulke) + "</cbc:Name>\n";
            sXML = sXML + "                 </cac:Country>\n";
            sXML = sXML + "             </cac:PostalAddress>\n";
            // The tax office block appears only when vergiDairesi is filled.
            if (!string.IsNullOrEmpty(vergiDairesi))
            {
                sXML = sXML + "             <cac:PartyTaxScheme>\n";
                sXML = sXML + "                 <cac:TaxScheme>\n";
                sXML = sXML + "                     <cbc:Name>" + XmlMetin(vergiDairesi) + "</cbc:Name>\n";
                sXML = sXML + "                 </cac:TaxScheme>\n";
                sXML = sXML + "             </cac:PartyTaxScheme>\n";
            }
            // Contact is opened when at least one of phone or e-mail is filled, and Eleman then
            // writes only the filled ones, so Contact is never written empty.
            if (!string.IsNullOrEmpty(telefon) || !string.IsNullOrEmpty(eposta))
            {
                sXML = sXML + "             <cac:Contact>\n";
                sXML = sXML + Eleman("                 ", "cbc:Telephone", telefon);
                sXML = sXML + Eleman("                 ", "cbc:ElectronicMail", eposta);
                sXML = sXML + "             </cac:Contact>\n";
            }
            // Person comes after Contact and only for TCKN parties; a VKN party gets no Person
            // block.
            if (tckn)
            {
                // A person's name: the last word is the family name.
                string ad = (unvan ?? "").Trim();
                // Trim has already removed leading spaces, so a space at index 0 cannot occur and
                // bosluk > 0 means at least two words. For "A B C", FirstName is "A B" and
                // FamilyName is "C". A single word "A" gives FirstName "A" and an empty
                // FamilyName.
                int bosluk = ad.LastIndexOf(' ');
                sXML = sXML + "             <cac:Person>\n";
                sXML = sXML + "                 <cbc:FirstName>" + XmlMetin(bosluk > 0 ? ad.Substring(0, bosluk) : ad) + "</cbc:FirstName>\n";
                sXML = sXML + "                 <cbc:FamilyName>" + XmlMetin(bosluk > 0 ? ad.Substring(bosluk + 1) : "") + "</cbc:FamilyName>\n";
                sXML = sXML + "             </cac:Person>\n";
            }
            sXML = sXML + "         </cac:Party>\n";
            return sXML;
        }

        // One VAT (KDV, tax type code 0015) subtotal.
        private static string VergiAlt(string girinti, string para, string matrah, string vergiTutari, string oran)
        {
            string sXML = "";
            // The girinti prefix starts every line, so the same subtotal fits under the document
            // TaxTotal or under a line's TaxTotal at the right depth.
            sXML = sXML + girinti + "<cac:TaxSubtotal>\n";
            sXML = sXML + girinti + "    <cbc:TaxableAmount currencyID=\"" + para + "\">" + XmlMetin(matrah) + "</cbc:TaxableAmount>\n";
            sXML = sXML + girinti + "    <cbc:TaxAmount currencyID=\"" + para + "\">" + XmlMetin(vergiTutari) + "</cbc:TaxAmount>\n";
            // The rate is written as given, so the caller decides its number format.
            sXML = sXML + girinti + "    <cbc:Percent>" + XmlMetin(oran) + "</cbc:Percent>\n";
            sXML = sXML + girinti + "    <cac:TaxCategory>\n";
            sXML = sXML + girinti + "        <cac:TaxScheme>\n";
            // The scheme name and code are fixed, so every subtotal this method writes is VAT;
            // other tax types cannot be expressed through it.
            sXML = sXML + girinti + "            <cbc:Name>KDV</cbc:Name>\n";
            sXML = sXML + girinti + "            <cbc:TaxTypeCode>0015</cbc:TaxTypeCode>\n";
            sXML = sXML + girinti + "        </cac:TaxScheme>\n";
            sXML = sXML + girinti + "    </cac:TaxCategory>\n";
            sXML = sXML + girinti + "</cac:TaxSubtotal>\n";
            return sXML;
        }

        // The element on its own line, or nothing when the value is empty.
        private static string Eleman(string girinti, string ad, string deger)
        {
            // A null or empty value gives an empty string rather than an empty element; a value
            // "A&B" becomes the element holding A&amp;B, followed by a newline.
            return string.IsNullOrEmpty(deger) ? "" : girinti + "<" + ad + ">" + XmlMetin(deger) + "</" + ad + ">\n";
        }

        /// <summary>
        /// Escapes the five XML special characters (&lt;, &gt;, &amp;, " and ') so a value can go
        /// into element text or a double-quoted attribute; a null value comes back null and
        /// concatenates as nothing.
        /// </summary>
        private static string XmlMetin(string deger)
        {
            return SecurityElement.Escape(deger);
        }
        #endregion
        #region ArayuzModulleri

        /// <summary>Header data for one invoice, every value a string written as it is.</summary>
        public class EFaturaUst
        {
            public string UUID { get; set; }
            public string ProfileID { get; set; }
            public string ID { get; set; }
            public string FaturaTarihi { get; set; }
            public string FaturaSaati { get; set; }
            public string FaturaTipKodu { get; set; }
            public string BelgeDipNot { get; set; }
            public string ParaBirimi { get; set; }
            /// <summary>
            /// Its length decides VKN or TCKN in Taraf, and for a TCKN the matching Unvan is also
            /// split into first and family names; the Alici number works the same way.
            /// </summary>
            public string GondericiVergiNumarasi { get; set; }
            public string GondericiUnvan { get; set; }
            public string GondericiAdres { get; set; }
            public string GondericiIlce { get; set; }
            public string GondericiSehir { get; set; }
            public string GondericiPostaKodu { get; set; }
            public string GondericiUlkeAdi { get; set; }
            public string GondericiVergiDairesi { get; set; }
            public string GondericiTelefon { get; set; }
            public string GondericiEposta { get; set; }
            public string AliciVergiNumarasi { get; set; }
            public string AliciUnvan { get; set; }
            public string AliciAdres { get; set; }
            public string AliciIlce { get; set; }
            public string AliciSehir { get; set; }
            public string AliciPostaKodu { get; set; }
            public string AliciUlkeAdi { get; set; }
            public string AliciVergiDairesi { get; set; }
            public string AliciTelefon { get; set; }
            public string AliciEposta { get; set; }
            public string MalHizmetToplam { get; set; }
            public string ToplamVergi { get; set; }
            public string OdenecekTutar { get; set; }
            /// <summary>
            /// Starts as an empty list, so a header whose Vergiler is never set writes a TaxTotal
            /// without subtotals instead of failing in the loop.
            /// </summary>
            public List<EFaturaVergi> Vergiler { get; set; } = new List<EFaturaVergi>();
        }

        /// <summary>The taxable amount and VAT of one rate.</summary>
        public class EFaturaVergi
        {
            public string Matrah { get; set; }
            public string VergiTutari { get; set; }
            public string Oran { get; set; }
        }

        /// <summary>Data for one invoice line; its position in the list gives its line number.</summary>
        public class EFaturaKalemler
        {
            public string Miktar { get; set; }
            public string BirimKoduUlusal { get; set; }
            public string StokKodu { get; set; }
            public string StokAdi { get; set; }
            /// <summary>
            /// Optional: when empty, the line has no BuyersItemIdentification, and an empty
            /// AliciStokAdi likewise drops the Description.
            /// </summary>
            public string AliciStokKodu { get; set; }
            public string AliciStokAdi { get; set; }
            public string Fiyat { get; set; }
            /// <summary>
            /// Used both as the line's LineExtensionAmount and as the taxable amount of its VAT
            /// subtotal.
            /// </summary>
            public string SatirTutari { get; set; }
            public string VergiOrani { get; set; }
            public string VergiTutari { get; set; }
        }

        #endregion
    }
}
