/*
 * Runs the main menu window. Each left-menu link and ribbon button ends in a handler that builds
 * one screen control and passes it to menuGoster, which swaps it into panelMain so only one screen
 * shows at a time. Most document-list links first write direction, document kind, caption and list
 * type into static fields of gelenveGidenFaturalarPortal or gidecekFaturalar, then construct the
 * screen, so that order must hold. On load the form fills the skin picker, raises the stored
 * system version to the program version, and copies two yes/no system parameters into static flags
 * on frmGiris.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

using DevExpress.XtraEditors;
using DevExpress.XtraEditors.Repository;

using DevExpress.Utils;
using DevExpress.XtraNavBar;
using DevExpress.XtraGrid.Columns;
using DevExpress.XtraGrid.Views.Grid;
using DevExpress.XtraGrid.Views.Layout;
using System.Data.SqlClient;
using DevExpress.XtraEditors.DXErrorProvider;
using DevExpress.XtraGrid.Views.Base;
using DevExpress.XtraBars.Ribbon;
using DevExpress.XtraBars;
using DevExpress.LookAndFeel;
using DevExpress.Skins;

namespace EFatura
{
    public partial class frmAnaMenuDevex : DevExpress.XtraBars.Ribbon.RibbonForm
    {
        /// <summary>
        /// The last screen put into panelMain, or null before the first one. Because it is static,
        /// it belongs to the type rather than to one window; menuGoster reads it to find what to
        /// remove and dispose, then replaces it.
        /// </summary>
        public static System.Windows.Forms.Control eskidenYuklenenKontrol = null;

        public frmAnaMenuDevex()
        {
            InitializeComponent();
        }

        private void frmAnaMenuDevex_FormClosed(object sender, FormClosedEventArgs e)
        {
            // Exits the message loop for the whole program, not only this form, so any other open
            // forms close with it.
            Application.Exit();
        }

        private void frmAnaMenuDevex_Load(object sender, EventArgs e)
        {
            // Every skin registered with the skin manager becomes an entry in the theme combo;
            // picking one raises barEditItemYukluTemalar_EditValueChanged.
            foreach (SkinContainer sk in SkinManager.Default.Skins)
            {
                repositoryItemComboBox5.Items.Add(sk.SkinName);
            }

            if (clsTicariSistem.sistemParametreOku("VERSIYON", frmGiris.sirketKodu) == "")
            {
                clsTicariSistem.sistemParametreKaydet("VERSIYON", frmGiris.programVersiyonu.ToString().Replace(".", ""), frmGiris.sirketKodu);
            }

            int sistemVersiyonu = 2013;
            try
            {
                // Reads the stored text again after the step above and parses it as an integer
                // after dropping dots. Any text that does not parse keeps the fallback 2013
                // instead of stopping the load.
                sistemVersiyonu = int.Parse(clsTicariSistem.sistemParametreOku("VERSIYON", frmGiris.sirketKodu).Replace(".", ""));
            }
            catch
            {
                sistemVersiyonu = 2013;
            }

            if (sistemVersiyonu < int.Parse(frmGiris.programVersiyonu.ToString().Replace(".", "")))
            {
                sistemTanimlamalari stTan = new sistemTanimlamalari();
                stTan.sistemGuncelle(false);
                clsTicariSistem.sistemParametreKaydet("VERSIYON", frmGiris.programVersiyonu.ToString().Replace(".", ""), frmGiris.sirketKodu);
            }


            // Only the exact, case-sensitive text EVET turns the flag on; any other value leaves
            // it false. The flag lives on frmGiris, so other screens can read it once this form
            // has loaded.
            if (clsTicariSistem.sistemParametreOku("EFATURAEARSIV", frmGiris.sirketKodu) == "EVET")
            {
                frmGiris.sistemEFaturaEArsivmi = true;
            }
            else
            {
                frmGiris.sistemEFaturaEArsivmi = false;
            }

            // The e-irsaliye switch follows the same rule: true only for exactly EVET, false for
            // anything else.
            if (clsTicariSistem.sistemParametreOku("EIRSALIYE", frmGiris.sirketKodu) == "EVET")
            {
                frmGiris.sistemEIrsaliyemi = true;
            }
            else
            {
                frmGiris.sistemEIrsaliyemi = false;
            }

        }

        /// <summary>
        /// Keeps at most one screen in panelMain. The previous screen is removed and disposed before
        /// the new one is added, then the new one fills the panel and is remembered for the next swap.
        /// </summary>
        private void menuGoster(System.Windows.Forms.Control control)
        {
            if (eskidenYuklenenKontrol == null)
            {
                // On the first call the panel holds nothing from this method yet, so the control
                // is simply added.
                panelMain.Controls.Add(control);
            }
            else
            {
                panelMain.Controls.Remove(eskidenYuklenenKontrol);
                // Disposing releases the old screen and its child controls, so that instance
                // cannot be shown again; every handler therefore builds a fresh one.
                eskidenYuklenenKontrol.Dispose();
                panelMain.Controls.Add(control);
            }

            // Fill docking makes the screen follow panelMain's size as the window is resized.
            control.Dock = DockStyle.Fill;

            eskidenYuklenenKontrol = control;
        }

        private void barEditItemYukluTemalar_EditValueChanged(object sender, EventArgs e)
        {
            // Applies the chosen skin name to the global default look-and-feel. Every control that
            // follows the default skin repaints with it, not only this window.
            BarEditItem editor = sender as BarEditItem;
            string editorValue = editor.EditValue.ToString();
            DevExpress.LookAndFeel.UserLookAndFeel.Default.SkinName = editorValue;
        }

        private void btnKapat_ItemClick(object sender, DevExpress.XtraBars.ItemClickEventArgs e)
        {
            // Ends the application directly, with the same result as closing the window.
            Application.Exit();
        }

        private void navOnaylananlarGelenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // The static fields are written before the screen is created, so the new instance
            // finds this click's direction, document kind, caption and list type already set. They
            // stay set until another link overwrites them.
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Onaylanmış Gelen Faturalar";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Onaylanan;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navOnayBekleyenlerGelenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Onay Bekleyen Gelen Faturalar";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.OnayBekleyen;

            // Each click builds a new screen, even when the same link was clicked just before;
            // menuGoster disposes the previous instance.
            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navReddedilenlerGelenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Reddetiğimiz Gelen Faturalar";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Reddedilen;
            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navGonderileceklerGidenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // gidecekFaturalar has its own static fields and no direction field. Only the document
            // kind and caption change between the three outgoing-queue links: EFATURA here, EARSIV
            // and EIRSALIYE further down.
            gidecekFaturalar.islemAdi = "Gönderilecek Faturalarımız";
            gidecekFaturalar.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;
            gidecekFaturalar.islemTipimiz = islemTipi.Gonderilecekler;

            gidecekFaturalar fGiFa = new gidecekFaturalar();
            menuGoster(fGiFa);
        }

        private void navOnayBekleyenlerGidenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // Uses the same list type as the incoming pending link; only the direction OUT and the
            // caption differ, which is how one portal screen serves both sides.
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Onayda Bekleyen Giden Faturalarımız";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.OnayBekleyen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navOnaylananlarGidenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Onaylanmış Giden Faturalarımız";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Onaylanan;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navReddedilenGidenler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Reddedilmiş Giden Faturalarımız";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Reddedilen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navGelenFatura_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // The archive links use their own list types, ArsivGelen and ArsivGiden, instead of a
            // direction paired with an approval state.
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Arşiv Gelen Faturalar";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.ArsivGelen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navGidenFatura_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Arşiv Gönderilmiş Faturalarımız";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.ArsivGiden;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navMusteriEslestir_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            mukellefEsleme gf = new mukellefEsleme();
            menuGoster(gf);
        }

        private void navGIBMusteriSorgula_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // This link and navManuel both open a new manuelGondermeSorgula, so the two menu
            // entries lead to the same screen.
            manuelGondermeSorgula gf = new manuelGondermeSorgula();
            menuGoster(gf);
        }

        private void navParametreler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            parametreler gf = new parametreler();
            menuGoster(gf);
        }

        private void navSistemTanimlamalari_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // Only the exact, case-sensitive role "ADMIN" may open this screen. Anyone else gets a
            // message, and the screen already shown stays in place.
            if (frmGiris.yetki == "ADMIN")
            {
                sistemTanimlamalari gf = new sistemTanimlamalari();
                menuGoster(gf);
            }
            else
            {
                // The refusal only shows a message; eskidenYuklenenKontrol and panelMain are left
                // untouched.
                MessageBox.Show("Yetkiniz Yok");
            }
        }

        private void navMusteriler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            musteriler gf = new musteriler();
            menuGoster(gf);
        }

        private void btnRefresh_ItemClick(object sender, ItemClickEventArgs e)
        {
            // The button that raises this is hidden in the designer (visibility Never, and its
            // ribbon group is not visible), so this tile screen is reached only if that item is
            // shown.
            TileMenu gf = new TileMenu();
            menuGoster(gf);
        }

        private void navKullanicilar_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // Uses the same exact ADMIN check as the system settings link; a refused user keeps
            // whatever screen is already shown.
            if (frmGiris.yetki == "ADMIN")
            {
                kullanicilar gf = new kullanicilar();
                menuGoster(gf);
            }
            else
            {
                MessageBox.Show("Yetkiniz Yok");
            }
        }

        private void navBarGonderilmisler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EFATURA;

            gelenveGidenFaturalarPortal.islemAdi = "Gönderilmiş Faturalarımız";
            // Gonderilmisler is used both for sent invoices here and for sent irsaliyeler further
            // down; eIslemTipimiz tells the two apart.
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Gonderilmisler;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navManuel_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            manuelGondermeSorgula kDur = new manuelGondermeSorgula();
            menuGoster(kDur);
        }

        private void navBarDosyaAlVer_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            dosyaImport kDur = new dosyaImport();
            menuGoster(kDur);
        }

        private void btnYardim_ItemClick(object sender, ItemClickEventArgs e)
        {
            // Hands the address to the shell's default handler, normally the browser, and leaves
            // panelMain unchanged.
            System.Diagnostics.Process.Start("http://crm.vendor.example");
        }

        private void btnHakkinda_ItemClick(object sender, ItemClickEventArgs e)
        {
            System.Diagnostics.Process.Start("http://www.vendor.example/hakkimizda/");
        }

        private void navGonderilecekEArsivlFaturalari_LinkClicked(object sender, NavBarLinkEventArgs e)
        {       
            gidecekFaturalar.islemAdi = "Gönderilecek E-Arşiv Faturalarımız";
            // Opens the same gidecekFaturalar screen as the e-invoice queue, switched to e-arşiv
            // only by the document kind.
            gidecekFaturalar.eIslemTipimiz = eIslemBelgeSenaryoTipi.EARSIV;
            gidecekFaturalar.islemTipimiz = islemTipi.Gonderilecekler;

            gidecekFaturalar fGiFa = new gidecekFaturalar();
            menuGoster(fGiFa);
        }

        private void navGonderilecekERısaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gidecekFaturalar.islemAdi = "Gönderilecek E-İrsaliyelerimiz";
            // The irsaliye queue also reuses gidecekFaturalar, with EIRSALIYE as the kind and the
            // same Gonderilecekler list type.
            gidecekFaturalar.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;
            gidecekFaturalar.islemTipimiz = islemTipi.Gonderilecekler;

            gidecekFaturalar fGiFa = new gidecekFaturalar();
            menuGoster(fGiFa);
        }

        private void navBarOnaydaBekleyenEIrsaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            // The irsaliye handlers mirror the e-invoice ones one for one, with EIRSALIYE in place
            // of EFATURA; the direction and list-type pairs are the same.
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Onay Bekleyen Gelen E Irsaliyeler";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.OnayBekleyen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarOnayladigimizIrsaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Onaylanmış Gelen Irsaliyeler";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Onaylanan;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarReddetigimizIrsaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Reddetiğimiz Gelen Irsaliyeler";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Reddedilen;
            
            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarGonderilmisIrsaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // On the outgoing side the irsaliye order is sent, approved, pending, rejected,
            // matching the order of links in the Giden E-İrsaliyeler group.
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Gönderilmiş Irsaliyelerimiz";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Gonderilmisler;            

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarOnaylananIrsaliyelerimiz_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Onaylanmış Giden Irsaliyelerimiz";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Onaylanan;
            
            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarOnayBekleyenIrsaliyeler_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Onayda Bekleyen Giden Irsaliyelerimiz";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.OnayBekleyen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarReddedilenIrsaliyelerimiz_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Reddedilmiş Giden Irsaliyelerimiz";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.Reddedilen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarGelenIrsaliyeArsivlenen_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            // Archived irsaliye lists pair IN with ArsivGelen and OUT with ArsivGiden, as the
            // invoice archive links do.
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "IN";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Arşiv Gelen Irsaliyeler";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.ArsivGelen;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }

        private void navBarGidenIrsaliyeArsivlenen_LinkClicked(object sender, NavBarLinkEventArgs e)
        {
            gelenveGidenFaturalarPortal.gelenGidenFaturaYonu = "OUT";
            gelenveGidenFaturalarPortal.eIslemTipimiz = eIslemBelgeSenaryoTipi.EIRSALIYE;

            gelenveGidenFaturalarPortal.islemAdi = "Arşiv Gönderilmiş Irsaliyeler";
            gelenveGidenFaturalarPortal.islemTipimiz = islemTipi.ArsivGiden;

            gelenveGidenFaturalarPortal fGeGi = new gelenveGidenFaturalarPortal();
            menuGoster(fGeGi);
        }


    }
}
