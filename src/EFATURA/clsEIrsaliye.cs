/*
 * Builds a UBL 2.1 DespatchAdvice XML document as one string from a header object and a list of
 * line objects. EIrsaliyeXMLOlustur appends the fixed header, an optional order reference, the
 * supplier and customer parties, a single shipment block and then one DespatchLine per list entry.
 * Every caller-supplied value passes through XmlMetin before it is inserted. The two nested
 * classes are plain string holders that the caller fills before the call. The builder also writes
 * the line count back into the header object. No XML library builds the tree, so element nesting
 * comes only from the order of the appends.
 */
using EFatura;
using System.Collections.Generic;
using System.Security;
using System.Security.Cryptography;
using System.Xml.Serialization;
using System.Xml.XPath;

namespace EFatura
{
    public class clsEIrsaliye
    {
        #region XmlOlusturma
        /// <summary>
        /// Appends the document top-down and returns it without an XML declaration, so the string
        /// starts at the root element. Both arguments are dereferenced without checks: a null
        /// header or a null list throws NullReferenceException at the first access. Null string
        /// fields do not throw; XmlMetin returns null for them, and concatenation turns that into
        /// an empty element. Dates, times and amounts are written exactly as the caller formatted
        /// them, with no conversion.
        /// </summary>
        public string EIrsaliyeXMLOlustur(EIrsaliyeUst ustBilgi, List<EIrsaliyeKalemler> IrsaliyeKalemleri)
        {
            // The whole document accumulates in this string, so each element must be appended in
            // schema order; moving an append moves the element.
            string sXML = "";

            // Overwrites whatever the caller put in KalemSayisi, so LineCountNumeric always
            // matches the number of DespatchLine elements emitted below. For example, three list
            // entries give "3". The header object passed in is changed as a side effect.
            ustBilgi.KalemSayisi = IrsaliyeKalemleri.Count.ToString();

            // The root has no prefix and sits in the DespatchAdvice default namespace. Every cbc:,
            // cac:, ext:, ds: and xades: prefix used later depends on these declarations, so
            // removing one leaves the later tags unbound.
            sXML = sXML + "<DespatchAdvice xmlns:cbc=\"urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2\" xmlns:cac=\"urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2\" xmlns:xades=\"http://uri.etsi.org/01903/v1.3.2#\" xmlns:xsi=\"http://www.w3.org/2001/XMLSchema-instance\" xmlns:ext=\"urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2\" xmlns:ds=\"http://www.w3.org/2000/09/xmldsig#\" xsi:schemaLocation=\"urn:oasis:names:specification:ubl:schema:xsd:DespatchAdvice-2 UBL-DespatchAdvice-2.1.xsd\" xmlns=\"urn:oasis:names:specification:ubl:schema:xsd:DespatchAdvice-2\">\n";
            // UBL version and customization identifiers are fixed literals and do not come from
            // the header object.
            sXML = sXML + "\t    <cbc:UBLVersionID>2.1</cbc:UBLVersionID>\n";
            sXML = sXML + "\t    <cbc:CustomizationID>TR1.2</cbc:CustomizationID>\n";
            sXML = sXML + "     <cbc:ProfileID>" + XmlMetin(ustBilgi.ProfileID) + "</cbc:ProfileID>\n";
            sXML = sXML + "     <cbc:ID>" + XmlMetin(ustBilgi.ID) + "</cbc:ID>\n";
           


            // The document is always marked as an original, never a copy.
            sXML = sXML + "     <cbc:CopyIndicator>false</cbc:CopyIndicator>\n";
            sXML = sXML + "     <cbc:UUID>" + XmlMetin(ustBilgi.UUID) + "</cbc:UUID>\n";
            sXML = sXML + "     <cbc:IssueDate>" + XmlMetin(ustBilgi.GonderimTarihi) + "</cbc:IssueDate>\n";
            sXML = sXML + "     <cbc:IssueTime>" + XmlMetin(ustBilgi.GonderimSaati) + "</cbc:IssueTime>\n";
            sXML = sXML + "     <cbc:DespatchAdviceTypeCode>" + XmlMetin(ustBilgi.IrsaliyeTypeCode) + "</cbc:DespatchAdviceTypeCode>\n";
            // BelgeDipNot may contain any characters; escaping keeps a note such as "A<B" from
            // breaking the markup.
            sXML = sXML + "     <cbc:Note>" + XmlMetin(ustBilgi.BelgeDipNot) + "</cbc:Note>\n";
            sXML = sXML + "     <cbc:LineCountNumeric>" + XmlMetin(ustBilgi.KalemSayisi) + "</cbc:LineCountNumeric>\n";

            // The whole OrderReference block depends only on SiparisNumarasi being non-null. An
            // empty string still emits the block with an empty ID, and a null SiparisTarihi inside
            // it yields an empty IssueDate.
            if (ustBilgi.SiparisNumarasi != null)
            {
            sXML = sXML + "     <cac:OrderReference>\n";
            sXML = sXML + "         <cbc:ID>" + XmlMetin(ustBilgi.SiparisNumarasi) + "</cbc:ID>\n";
           
            sXML = sXML + "         <cbc:IssueDate>" + XmlMetin(ustBilgi.SiparisTarihi) + "</cbc:IssueDate>\n";
            sXML = sXML + "     </cac:OrderReference>\n";
            }


            // Sender party: the tax number is always tagged with scheme VKN, and the address,
            // country and tax office fields are copied one-to-one from the Gonderici properties.
            sXML = sXML + "     <cac:DespatchSupplierParty>\n";
            sXML = sXML + "         <cac:Party>\n";
            sXML = sXML + "             <cac:PartyIdentification>\n";
            sXML = sXML + "                 <cbc:ID schemeID=\"VKN\">" + XmlMetin(ustBilgi.GondericiVergiNumarasi) + "</cbc:ID>\n";
          
            sXML = sXML + "             </cac:PartyIdentification>\n";
            sXML = sXML + "         <cac:PartyName>\n";
            sXML = sXML + "             <cbc:Name>" + XmlMetin(ustBilgi.GondericiUnvan) + "</cbc:Name>\n";
             
            sXML = sXML + "         </cac:PartyName>\n";
            sXML = sXML + "         <cac:PostalAddress>\n";
            sXML = sXML + "         <cbc:BuildingName>" + XmlMetin(ustBilgi.GondericiAdres) + "</cbc:BuildingName>\n";
            sXML = sXML + "         <cbc:CitySubdivisionName>" + XmlMetin(ustBilgi.GondericiIlce) + "</cbc:CitySubdivisionName>\n";
            sXML = sXML + "         <cbc:CityName>" + XmlMetin(ustBilgi.GondericiSehir) + "</cbc:CityName>\n";
            sXML = sXML + "         <cac:Country>\n";
            sXML = sXML + "         <cbc:IdentificationCode>" + XmlMetin(ustBilgi.GondericiUlkeKodu) + "</cbc:IdentificationCode>\n";
            sXML = sXML + "         <cbc:Name>" + XmlMetin(ustBilgi.GondericiUlkeAdi) + "</cbc:Name>\n";
            sXML = sXML + "         </cac:Country>\n";
            sXML = sXML + "         </cac:PostalAddress>\n";
            sXML = sXML + "         <cac:PartyTaxScheme>\n";
            sXML = sXML + "         <cac:TaxScheme>\n";
            sXML = sXML + "         <cbc:Name>" + XmlMetin(ustBilgi.GondericiVergiDairesi) + "</cbc:Name>\n";
            sXML = sXML + "         </cac:TaxScheme>\n";
            sXML = sXML + "         </cac:PartyTaxScheme>\n";
            sXML = sXML + "         </cac:Party>\n";
            sXML = sXML + "     </cac:DespatchSupplierParty>\n";
            // Receiver party mirrors the sender block field for field, using the Alici properties
            // and the same fixed VKN scheme.
            sXML = sXML + "     <cac:DeliveryCustomerParty>\n";
            sXML = sXML + "         <cac:Party>\n";
            
            sXML = sXML + "             <cac:PartyIdentification>\n";
            sXML = sXML + "                 <cbc:ID schemeID=\"VKN\">" + XmlMetin(ustBilgi.AliciVergiNumarasi) + "</cbc:ID>\n";
            
            sXML = sXML + "             </cac:PartyIdentification>\n";

            sXML = sXML + "         <cac:PartyName>\n";
            sXML = sXML + "             <cbc:Name>" + XmlMetin(ustBilgi.AliciUnvan) + "</cbc:Name>\n";
           
            sXML = sXML + "         </cac:PartyName>\n";
            sXML = sXML + "         <cac:PostalAddress>\n";
            sXML = sXML + "             <cbc:BuildingName>" + XmlMetin(ustBilgi.AliciAdres) + "</cbc:BuildingName>\n";
            sXML = sXML + "             <cbc:CitySubdivisionName>" + XmlMetin(ustBilgi.AliciIlce) + "</cbc:CitySubdivisionName>\n";
            sXML = sXML + "             <cbc:CityName>" + XmlMetin(ustBilgi.AliciSehir) + "</cbc:CityName>\n";
            sXML = sXML + "             <cac:Country>\n";
            sXML = sXML + "             <cbc:IdentificationCode>" + XmlMetin(ustBilgi.AliciUlkeKodu) + "</cbc:IdentificationCode>\n";
            sXML = sXML + "             <cbc:Name>" + XmlMetin(ustBilgi.AliciUlkeAdi) + "</cbc:Name>\n";
            sXML = sXML + "             </cac:Country>\n";
            sXML = sXML + "             </cac:PostalAddress>\n";
            sXML = sXML + "                 <cac:PartyTaxScheme>\n";
            sXML = sXML + "                     <cac:TaxScheme>\n";
            sXML = sXML + "                         <cbc:Name>" + XmlMetin(ustBilgi.AliciVergiDairesi) + "</cbc:Name>\n";
            sXML = sXML + "                 </cac:TaxScheme>\n";
            sXML = sXML + "             </cac:PartyTaxScheme>\n";
            sXML = sXML + "         </cac:Party>\n";
            sXML = sXML + "     </cac:DeliveryCustomerParty>\n";
            // A single Shipment covers the whole despatch. Its ID is always written empty, and its
            // goods value is ToplamTutar.
            sXML = sXML + "<cac:Shipment>\n";
            sXML = sXML + " <cbc:ID/>\n";
            sXML = sXML + "     <cac:GoodsItem>\n";
            // The currency attribute here is the fixed literal TRY, independent of the DovizKodu
            // values used on the lines.
            sXML = sXML + "         <cbc:ValueAmount currencyID=\"TRY\">" + XmlMetin(ustBilgi.ToplamTutar) + "</cbc:ValueAmount>\n";
            sXML = sXML + "     </cac:GoodsItem>\n";
            // Road transport stage: the vehicle plate goes under the PLAKA scheme, and the driver
            // data comes from the Tasiyici properties.
            sXML = sXML + " <cac:ShipmentStage>\n";
            sXML = sXML + "     <cac:TransportMeans>\n";
            sXML = sXML + "         <cac:RoadTransport>\n";
            sXML = sXML + "             <cbc:LicensePlateID schemeID=\"PLAKA\">" + XmlMetin(ustBilgi.TasiyiciPlakasi) + "</cbc:LicensePlateID>\n";
            sXML = sXML + "         </cac:RoadTransport>\n";
            sXML = sXML + "     </cac:TransportMeans>\n";
            sXML = sXML + "     <cac:DriverPerson>\n";
            // The full driver name goes into FirstName, and FamilyName is always written empty, so
            // a caller who needs both parts must combine them in TasiyiciSoforAdi.
            sXML = sXML + "         <cbc:FirstName>" + XmlMetin(ustBilgi.TasiyiciSoforAdi) + "</cbc:FirstName>\n";
            sXML = sXML + "         <cbc:FamilyName></cbc:FamilyName>\n";
            // The driver title is a fixed literal and is not taken from the header object.
            sXML = sXML + "         <cbc:Title>Şoför</cbc:Title>\n";
            // TasiyiciTCKimlikNumarasi is written here and again as the carrier party ID further
            // down, so one property feeds both elements.
            sXML = sXML + "         <cbc:NationalityID schemeID=\"TCKN\">" + XmlMetin(ustBilgi.TasiyiciTCKimlikNumarasi) + "</cbc:NationalityID>\n";
            sXML = sXML + "     </cac:DriverPerson>\n";
            sXML = sXML + "</cac:ShipmentStage>\n";
            // The delivery address takes address, city and country name from the TeslimEdilen
            // properties. The district element is always written empty, whatever the header holds.
            sXML = sXML + " <cac:Delivery>\n";
            sXML = sXML + "     <cac:DeliveryAddress>\n";
            sXML = sXML + "         <cbc:BuildingName>" + XmlMetin(ustBilgi.TeslimEdilenAdres) + "</cbc:BuildingName>\n";
            sXML = sXML + "         <cbc:CitySubdivisionName/>\n";
            sXML = sXML + "         <cbc:CityName>" + XmlMetin(ustBilgi.TeslimEdilenSehir) + "</cbc:CityName>\n";
            sXML = sXML + "         <cac:Country>\n";
            sXML = sXML + "         <cbc:Name>" + XmlMetin(ustBilgi.TeslimEdilenUlkeAdi) + "</cbc:Name>\n";
            sXML = sXML + "         </cac:Country>\n";
            sXML = sXML + "     </cac:DeliveryAddress>\n";
            // The carrier party reuses the driver's identity number under scheme TCKN and the
            // driver's name as the party name. Its postal address elements are always empty.
            sXML = sXML + "     <cac:CarrierParty>\n";
            sXML = sXML + "         <cac:PartyIdentification>\n";
            sXML = sXML + "             <cbc:ID schemeID=\"TCKN\">" + XmlMetin(ustBilgi.TasiyiciTCKimlikNumarasi) + "</cbc:ID>\n";
            sXML = sXML + "         </cac:PartyIdentification>\n";
            sXML = sXML + "         <cac:PartyName>\n";
            sXML = sXML + "             <cbc:Name>" + XmlMetin(ustBilgi.TasiyiciSoforAdi) + "</cbc:Name>\n";
            sXML = sXML + "         </cac:PartyName>\n";
            sXML = sXML + "         <cac:PostalAddress>\n";
            sXML = sXML + "         <cbc:CitySubdivisionName/>\n";
            sXML = sXML + "             <cbc:CityName/>\n";
            sXML = sXML + "             <cac:Country>\n";
            sXML = sXML + "             <cbc:Name/>\n";
            sXML = sXML + "             </cac:Country>\n";
            sXML = sXML + "         </cac:PostalAddress>\n";
            sXML = sXML + "     </cac:CarrierParty>\n";
            // Loading date and time are copied verbatim from YuklemeTarihi and YuklemeSaati.
            sXML = sXML + "     <cac:Despatch>\n";
            sXML = sXML + "         <cbc:ActualDespatchDate>" + XmlMetin(ustBilgi.YuklemeTarihi) + "</cbc:ActualDespatchDate>\n";
            sXML = sXML + "         <cbc:ActualDespatchTime>" + XmlMetin(ustBilgi.YuklemeSaati) + "</cbc:ActualDespatchTime>\n";
            sXML = sXML + "     </cac:Despatch>\n";
            sXML = sXML + " </cac:Delivery>\n";
            // The trailer plate goes under the DORSEPLAKA scheme. The element is emitted even when
            // DorsePlaka is null, and then it is empty.
            sXML = sXML + " <cac:TransportHandlingUnit>\n";
            sXML = sXML + "     <cac:TransportEquipment>\n";
            sXML = sXML + "         <cbc:ID schemeID=\"DORSEPLAKA\">" + XmlMetin(ustBilgi.DorsePlaka) + "</cbc:ID>\n";
            sXML = sXML + "     </cac:TransportEquipment>\n";
            sXML = sXML + " </cac:TransportHandlingUnit>\n";
            sXML = sXML + "</cac:Shipment>\n";

            // With an empty list no DespatchLine is written, and the document goes straight to the
            // closing root tag with a LineCountNumeric of 0.
            if (IrsaliyeKalemleri.Count > 0)
            {
                // The lines are written in list order, so reordering the list reorders the output
                // and changes the numbering.
                for (int z = 0; z < IrsaliyeKalemleri.Count; z++)
                {
                    sXML = sXML + " <cac:DespatchLine>\n";
                    // Line IDs come from the list position, starting at 1. For example, the third
                    // entry (z = 2) gets ID 3.
                    sXML = sXML + "     <cbc:ID>" + (z + 1).ToString() + "</cbc:ID>\n";
                    // The unit code goes into an attribute, which is why it is escaped as well. A
                    // quote inside it becomes &quot;.
                    sXML = sXML + "     <cbc:DeliveredQuantity unitCode=\"" + XmlMetin(IrsaliyeKalemleri[z].BirimKoduUlusal) + "\">" + XmlMetin(IrsaliyeKalemleri[z].Miktar) + "</cbc:DeliveredQuantity>\n";



                    // LineID carries the caller's SiparisSiraNo, which links this despatch line to
                    // a line of the referenced order.
                    sXML = sXML + "     <cac:OrderLineReference>\n";
                    sXML = sXML + "         <cbc:LineID>" + XmlMetin(IrsaliyeKalemleri[z].SiparisSiraNo) + "</cbc:LineID>\n";
                  
                    sXML = sXML + "     </cac:OrderLineReference>\n";
                    sXML = sXML + "     <cac:Item>\n";
                    sXML = sXML + "         <cbc:Name>" + XmlMetin(IrsaliyeKalemleri[z].StokAdi) + "</cbc:Name>\n";
                  
                    sXML = sXML + "         </cac:Item>\n";

                    // Each line carries its own nested Shipment with an empty ID, which holds the
                    // pricing data for that line.
                    sXML = sXML + "         <cac:Shipment>\n";
                    sXML = sXML + "             <cbc:ID/>\n";

                    sXML = sXML + "         <cac:GoodsItem>\n";
                    sXML = sXML + "             <cac:InvoiceLine>\n";
                    sXML = sXML + "                 <cbc:ID/>\n"; 
                    // The invoiced quantity is always the literal 0, whatever the line holds.
                    sXML = sXML + "                 <cbc:InvoicedQuantity>0</cbc:InvoicedQuantity>\n";
                    // DovizKodu is placed in an attribute and escaped like the unit code. A null
                    // currency yields currencyID="" and does not throw.
                    sXML = sXML + "                 <cbc:LineExtensionAmount currencyID=\"" + XmlMetin(IrsaliyeKalemleri[z].DovizKodu) + "\">" + XmlMetin(IrsaliyeKalemleri[z].SatirTutari) + "</cbc:LineExtensionAmount>\n";
                    
                    sXML = sXML + "             <cac:Item>\n";
                    sXML = sXML + "         <cbc:Name/>\n";
                    sXML = sXML + "         </cac:Item>\n";
                    sXML = sXML + "     <cac:Price>\n";
                    // The unit price uses the same currency attribute as the line amount, so both
                    // always agree. No arithmetic checks Fiyat times Miktar against SatirTutari;
                    // each value is copied as given.
                    sXML = sXML + "         <cbc:PriceAmount currencyID=\"" + XmlMetin(IrsaliyeKalemleri[z].DovizKodu) + "\">" + XmlMetin(IrsaliyeKalemleri[z].Fiyat) + "</cbc:PriceAmount>\n";
                    sXML = sXML + "     </cac:Price>\n";
                    sXML = sXML + "     </cac:InvoiceLine>\n";
                    sXML = sXML + "     </cac:GoodsItem>\n";
                    sXML = sXML + "     </cac:Shipment>\n";
                    sXML = sXML + " </cac:DespatchLine>\n";
                }
            }
            // The root closes after all lines, which makes the string a complete document. Any
            // element appended after this line would fall outside the root.
            sXML = sXML + "</DespatchAdvice>\n";

            return sXML;
        }

        /// <summary>
        /// SecurityElement.Escape replaces the five XML-special characters &amp;, &lt;, &gt;, " and
        /// ' with entity references. For example, "A&amp;B &lt;Ltd&gt;" becomes "A&amp;amp;B
        /// &amp;lt;Ltd&amp;gt;". A null input returns null, so the field renders as an empty
        /// element. This helper is the only escaping step, so any new field must be routed through
        /// it.
        /// </summary>
        private static string XmlMetin(string deger)
        {
            return SecurityElement.Escape(deger);
        }
        #endregion
        #region ArayuzModulleri

        /// <summary>
        /// Mutable bag of header values, all stored as strings. No property validates or formats
        /// its value, so the caller is responsible for giving dates, times, amounts and codes in
        /// the form the output document needs.
        /// </summary>
        public class EIrsaliyeUst
        {
            /// <summary>
            /// Each backing field starts as null until its setter runs. The builder writes a null
            /// field as an empty element, except SiparisNumarasi, which decides whether the order
            /// reference exists at all.
            /// </summary>
            private string _UUID;
            private string _ProfileID;
            private string _ID;
            private string _GonderimTarihi;
            private string _GonderimSaati;
            private string _IrsaliyeTypeCode;
            private string _BelgeDipNot;
            private string _KalemSayisi;
            private string _SiparisNumarasi;
            private string _SiparisTarihi;
            private string _AliciVergiDairesi;
            private string _AliciVergiNumarasi;
            private string _AliciUnvan;
            private string _AliciAdres;
            private string _AliciSehir;
            private string _AliciIlce;
            private string _AliciUlkeKodu;
            private string _AliciUlkeAdi;
            private string _GondericiVergiDairesi;
            private string _GondericiVergiNumarasi;
            private string _GondericiUnvan;
            private string _GondericiAdres;
            private string _GondericiSehir;
            private string _GondericiIlce;
            private string _GondericiUlkeKodu;
            private string _GondericiUlkeAdi;
            private string _ToplamTutar;
            private string _TeslimEdilenPlakaNo;
            private string _TeslimAlanTCKimlikNumarasi;
            private string _TeslimEdilenAdres;
            private string _TeslimEdilenSehir;
            private string _TeslimEdilenIlce;
            private string _TeslimEdilenUlkeKodu;
            private string _TeslimEdilenUlkeAdi;
            private string _TasiyiciTCKimlikNumarasi;
            private string _TasiyiciSoforAdi;
            private string _TasiyiciPlakasi;
            private string _TasiyiciAdres;
            private string _TasiyiciSehir;
            private string _TasiyiciIlce;
            private string _TasiyiciUlkeKodu;
            private string _TasiyiciUlkeAdi;
            private string _YuklemeTarihi;
            private string _YuklemeSaati;
            private string _DorsePlaka;

            public string UUID
            {
                get { return _UUID; }
                set { _UUID = value; }
            }

            public string ProfileID
            {
                get { return _ProfileID; }
                set { _ProfileID = value; }
            }

            public string ID
            {
                get { return _ID; }
                set { _ID = value; }
            }

            public string GonderimTarihi
            {
                get { return _GonderimTarihi; }
                set { _GonderimTarihi = value; }
            }

            public string GonderimSaati
            {
                get { return _GonderimSaati; }
                set { _GonderimSaati = value; }
            }

            public string IrsaliyeTypeCode
            {
                get { return _IrsaliyeTypeCode; }
                set { _IrsaliyeTypeCode = value; }
            }

            public string BelgeDipNot
            {
                get { return _BelgeDipNot; }
                set { _BelgeDipNot = value; }
            }

            /// <summary>
            /// Any value set here before the build is replaced with the list count by
            /// EIrsaliyeXMLOlustur.
            /// </summary>
            public string KalemSayisi
            {
                get { return _KalemSayisi; }
                set { _KalemSayisi = value; }
            }

            /// <summary>
            /// Null suppresses the OrderReference block, while any non-null value, even an empty
            /// one, emits it.
            /// </summary>
            public string SiparisNumarasi
            {
                get { return _SiparisNumarasi; }
                set { _SiparisNumarasi = value; }
            }

            public string SiparisTarihi
            {
                get { return _SiparisTarihi; }
                set { _SiparisTarihi = value; }
            }

            public string AliciVergiDairesi
            {
                get { return _AliciVergiDairesi; }
                set { _AliciVergiDairesi = value; }
            }

            public string AliciVergiNumarasi
            {
                get { return _AliciVergiNumarasi; }
                set { _AliciVergiNumarasi = value; }
            }

            public string AliciUnvan
            {
                get { return _AliciUnvan; }
                set { _AliciUnvan = value; }
            }

            public string AliciAdres
            {
                get { return _AliciAdres; }
                set { _AliciAdres = value; }
            }

            public string AliciSehir
            {
                get { return _AliciSehir; }
                set { _AliciSehir = value; }
            }

            public string AliciIlce
            {
                get { return _AliciIlce; }
                set { _AliciIlce = value; }
            }

            public string AliciUlkeKodu
            {
                get { return _AliciUlkeKodu; }
                set { _AliciUlkeKodu = value; }
            }

            public string AliciUlkeAdi
            {
                get { return _AliciUlkeAdi; }
                set { _AliciUlkeAdi = value; }
            }

            public string GondericiVergiDairesi
            {
                get { return _GondericiVergiDairesi; }
                set { _GondericiVergiDairesi = value; }
            }

            public string GondericiVergiNumarasi
            {
                get { return _GondericiVergiNumarasi; }
                set { _GondericiVergiNumarasi = value; }
            }

            public string GondericiUnvan
            {
                get { return _GondericiUnvan; }
                set { _GondericiUnvan = value; }
            }

            public string GondericiAdres
            {
                get { return _GondericiAdres; }
                set { _GondericiAdres = value; }
            }

            public string GondericiSehir
            {
                get { return _GondericiSehir; }
                set { _GondericiSehir = value; }
            }

            public string GondericiIlce
            {
                get { return _GondericiIlce; }
                set { _GondericiIlce = value; }
            }

            public string GondericiUlkeKodu
            {
                get { return _GondericiUlkeKodu; }
                set { _GondericiUlkeKodu = value; }
            }

            public string GondericiUlkeAdi
            {
                get { return _GondericiUlkeAdi; }
                set { _GondericiUlkeAdi = value; }
            }

            /// <summary>
            /// Written as the shipment's goods value with a fixed TRY currency attribute, so the
            /// amount must already be expressed in that currency.
            /// </summary>
            public string ToplamTutar
            {
                get { return _ToplamTutar; }
                set { _ToplamTutar = value; }
            }

            public string TeslimEdilenPlakaNo
            {
                get { return _TeslimEdilenPlakaNo; }
                set { _TeslimEdilenPlakaNo = value; }
            }

            public string TeslimAlanTCKimlikNumarasi
            {
                get { return _TeslimAlanTCKimlikNumarasi; }
                set { _TeslimAlanTCKimlikNumarasi = value; }
            }

            public string TeslimEdilenAdres
            {
                get { return _TeslimEdilenAdres; }
                set { _TeslimEdilenAdres = value; }
            }

            public string TeslimEdilenSehir
            {
                get { return _TeslimEdilenSehir; }
                set { _TeslimEdilenSehir = value; }
            }

            public string TeslimEdilenIlce
            {
                get { return _TeslimEdilenIlce; }
                set { _TeslimEdilenIlce = value; }
            }

            public string TeslimEdilenUlkeKodu
            {
                get { return _TeslimEdilenUlkeKodu; }
                set { _TeslimEdilenUlkeKodu = value; }
            }

            public string TeslimEdilenUlkeAdi
            {
                get { return _TeslimEdilenUlkeAdi; }
                set { _TeslimEdilenUlkeAdi = value; }
            }

            /// <summary>
            /// Feeds both the driver's NationalityID and the carrier party ID, so a change here
            /// affects both elements.
            /// </summary>
            public string TasiyiciTCKimlikNumarasi
            {
                get { return _TasiyiciTCKimlikNumarasi; }
                set { _TasiyiciTCKimlikNumarasi = value; }
            }

            /// <summary>
            /// Feeds both the driver's FirstName and the carrier party Name.
            /// </summary>
            public string TasiyiciSoforAdi
            {
                get { return _TasiyiciSoforAdi; }
                set { _TasiyiciSoforAdi = value; }
            }

            /// <summary>
            /// Written as the vehicle plate under the PLAKA scheme in the road transport element.
            /// </summary>
            public string TasiyiciPlakasi
            {
                get { return _TasiyiciPlakasi; }
                set { _TasiyiciPlakasi = value; }
            }

            public string TasiyiciAdres
            {
                get { return _TasiyiciAdres; }
                set { _TasiyiciAdres = value; }
            }

            public string TasiyiciSehir
            {
                get { return _TasiyiciSehir; }
                set { _TasiyiciSehir = value; }
            }

            public string TasiyiciIlce
            {
                get { return _TasiyiciIlce; }
                set { _TasiyiciIlce = value; }
            }

            public string TasiyiciUlkeKodu
            {
                get { return _TasiyiciUlkeKodu; }
                set { _TasiyiciUlkeKodu = value; }
            }

            public string TasiyiciUlkeAdi
            {
                get { return _TasiyiciUlkeAdi; }
                set { _TasiyiciUlkeAdi = value; }
            }

            public string YuklemeTarihi
            {
                get { return _YuklemeTarihi; }
                set { _YuklemeTarihi = value; }
            }

            public string YuklemeSaati
            {
                get { return _YuklemeSaati; }
                set { _YuklemeSaati = value; }
            }

            /// <summary>
            /// Written as the trailer plate under the DORSEPLAKA scheme in the transport handling
            /// unit.
            /// </summary>
            public string DorsePlaka
            {
                get { return _DorsePlaka; }
                set { _DorsePlaka = value; }
            }
        }
        /// <summary>
        /// Holds the values for one despatch line as strings. The builder reads each entry by list
        /// index, and the entry's position decides the line number in the output.
        /// </summary>
        public class EIrsaliyeKalemler
        {
            private string _ID;
            private string _Miktar;
            private string _BirimKoduUlusal;
            private string _StokAdi;
            private string _SiparisSiraNo;
            private string _FaturalananMiktar;
            private string _DovizKodu;
            private string _SatirTutari;
            private string _Fiyat;

            public string ID
            {
                get { return _ID; }
                set { _ID = value; }
            }

            /// <summary>
            /// Copied verbatim as the DeliveredQuantity text. Its unit code comes from
            /// BirimKoduUlusal, so the two must be set together.
            /// </summary>
            public string Miktar
            {
                get { return _Miktar; }
                set { _Miktar = value; }
            }

            public string BirimKoduUlusal
            {
                get { return _BirimKoduUlusal; }
                set { _BirimKoduUlusal = value; }
            }

            public string StokAdi
            {
                get { return _StokAdi; }
                set { _StokAdi = value; }
            }

            /// <summary>
            /// Written as the order line reference. A null value leaves LineID empty.
            /// </summary>
            public string SiparisSiraNo
            {
                get { return _SiparisSiraNo; }
                set { _SiparisSiraNo = value; }
            }

            public string FaturalananMiktar
            {
                get { return _FaturalananMiktar; }
                set { _FaturalananMiktar = value; }
            }

            /// <summary>
            /// Used as the currency attribute for both the line amount and the unit price of this
            /// line.
            /// </summary>
            public string DovizKodu
            {
                get { return _DovizKodu; }
                set { _DovizKodu = value; }
            }

            /// <summary>
            /// Copied verbatim as the line's LineExtensionAmount, with no check against Miktar or
            /// Fiyat.
            /// </summary>
            public string SatirTutari
            {
                get { return _SatirTutari; }
                set { _SatirTutari = value; }
            }

            /// <summary>
            /// Copied verbatim as the PriceAmount, in the currency given by DovizKodu.
            /// </summary>
            public string Fiyat
            {
                get { return _Fiyat; }
                set { _Fiyat = value; }
            }
        }

        #endregion
    }
}
