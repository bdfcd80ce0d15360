using ASOL.FenixAvaConnector.Contracts.FenixEnums;
using ASOL.FenixAvaConnector.Contracts.FenixModels;
using Fenix.SpisovaSluzba.Konektor.Classes.Models;
using Fenix.SpisovaSluzba.Konektor.Interfaces;
using Fenix.SpisovaSluzba.Konektor.Shared;
using Microsoft.EntityFrameworkCore;
using Microsoft.VisualBasic;
using System;
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.CodeDom.Compiler;
using System.Diagnostics;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Serialization;
using System.ComponentModel;
using Syvafen.Fenix.SpisovaSluzba.Konektor.DbContexts;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    /// <remarks/>
    [GeneratedCode("xsd", "4.8.3761.0")]
    [Serializable]
    [DebuggerStepThrough]
    [DesignerCategory("code")]
    [XmlType(Namespace = "http://nsess.public.cz/erms/v_02_00")]
    [Guid("303382c0-feb2-4d64-916a-3b0546963139")]
    [ComClass("B91DD9ED-E950-483B-8015-76E8991CDD2E", "1AED2D6B-3FDD-42BB-9479-20460CD185F4", "216EC3DE-90B7-45EE-92AE-544750005DE2")]
    [ComDefaultInterface(typeof(ItSubjekt))]
    [ComVisible(true)]
    public class tSubjekt : ItSubjekt
    {
        private FenixAdresa? FenixAdresa;
        private FenixAdresa? FenixAdresaTrvala;
        private FenixAdresa2? FenixAdresa2Trvala;
        private FenixAdresa? FenixAdresaDorucovaci;
        private FenixAdresa2? FenixAdresa2Dorucovaci;
        private FenixEkoSub FenixEkoSub;
        private FenixCiziClovek FenixCiziClovek;
        private FenixClovek FenixClovek;
        private FenixPohDluznik FenixPohDluznik;


        /// <remarks/>
        private tAdresy TAdresy;
        private tAdresaElektronicka TAdresaElektronicka;
        private tAdresaPostovni TAdresaTrvala;
        private tAdresaPostovni TAdresaDoruc;
        private tAdresaDS TAdresaDS;

        /// <remarks/>
        private tIdentifikator TIdentifikatorSubjekt;
        private tIdentifikator TIdentifikatorAdresaTrvala;
        private tIdentifikator TIdentifikatorAdresaEl;
        private tIdentifikator TIdentifikatorAdresaDoruc;
        private tIdentifikator[] identifikatorField;
        private tSubjektTypSubjektu typSubjektuField;

        private string obchodniNazevField;

        private string icField;

        private DateTime datumNarozeniField;

        private bool datumNarozeniFieldSpecified;

        private string mistoNarozeniField;

        private string jmenoField;

        private string prijmeniField;

        private string osloveniField;

        private string titulPredField;

        private string titulZaField;

        private string funkceUtvarPopisField;

        private string funkceUtvarIdentifikatorField;

        private string poznamkaField;

        private tAdresy adresyField;

        private tSubjektDoplnujiciData doplnujiciDataField;

        public ObservableCollection<AdresatSubjektu> AdresatSubjektuSeznam = new ObservableCollection<AdresatSubjektu>();

        private List<FenixAdresa> FenixAdresaSeznam = new List<FenixAdresa>();

        public tSubjekt()
        {
            FunkceUtvarIdentifikator = "";
            FunkceUtvarPopis = "";
            IC = "";
            Jmeno = "";
            MistoNarozeni = "";
            ObchodniNazev = "";
            Osloveni = "";
            Poznamka = "";
            Prijmeni = "";
            TitulPred = "";
            TitulZa = "";
            FenixCiziClovek = new FenixCiziClovek();
            identifikatorField = new tIdentifikator[1];
        }

        /// <remarks/>
        public void NactiDleFenixAdresati(KonektorDbContext dbContext, DokumentZalozeniParametry vstupniParametry)
        {
            if (vstupniParametry.Adresati.Count > 0)
            {
                int adresaPoradi = 0;
                for (int i = 0; i < vstupniParametry.Adresati.Count; i++)
                {
                    EnFenixSubejktTyp subjektTyp = vstupniParametry.Adresati[i].OrganizaceTyp;
                    int subjektId = vstupniParametry.Adresati[i].Organizace;
                    FenixAdresa = null;



                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.Firma)
                    {
                        FenixEkoSub = dbContext.FenixEkoSub
                            .FromSqlRaw(
                                  "SELECT (SELECT Top 1 id_ds FROM fenix_ds where ek_sub = {0} and master = 'A' and active = 1 order by id_ds DESC) AS id_ds, kdf_ekosub.ek_sub, dic_ico, kdf_ekosub.dic_eu, naz_org, ico, typ_os, telefon, fax, internet_adresa, poznamka, prijmeni, jmeno, titul_pred, titul_za, dat_nar, nazev, pldph, typ_cinnosti " +
                                "FROM kdf_ekosub " +
                                "Left OUTER JOIN kdf_ekosub_pfo ON kdf_ekosub.ek_sub = kdf_ekosub_pfo.ek_sub " +
                                "Left OUTER JOIN ban_zeme ON kdf_ekosub.id_zeme = ban_zeme.id_zeme " +
                                "WHERE kdf_ekosub.ek_sub = {0}", subjektId)
                            .AsNoTracking()
                            .FirstOrDefault();
                    }

                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
                    {
                        FenixCiziClovek = dbContext.FenixCiziClovek
                            .FromSqlRaw(
                                "select ico, typ_os, poznamka,  prijmeni, jmeno, titul_pred, titul_za, narozeni, adresa, " +
                                "(select Top 1 spoj from fenix.pok_cizi_cl " +
                                "LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                                "Where fenix.pok_cizi_cl.cizi_clovek = {0} and (znak = 'EM' or znak = 'm') order by fenix.pok_kontakt.kontakt) AS internet_adresa, " +
                                "(select Top 1 spoj from fenix.pok_cizi_cl " +
                                "LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                                "Where fenix.pok_cizi_cl.cizi_clovek = {0} and znak = 'f' order by fenix.pok_kontakt.kontakt) AS fax, " +
                                "(select Top 1 spoj from fenix.pok_cizi_cl" +
                                " LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                                "Where fenix.pok_cizi_cl.cizi_clovek = {0} and (znak = 'P' or znak = 'tm') order by fenix.pok_kontakt.kontakt) AS telefon " +
                                "from fenix.pok_cizi_cl where fenix.pok_cizi_cl.cizi_clovek = {0}", subjektId)
                            .AsNoTracking()
                            .FirstOrDefault();
                    }

                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.Clovek)
                    {
                        FenixClovek = dbContext.FenixClovek
                            .FromSqlRaw(
                                   "select ico, poznamka, prijmeni, jmeno, titul_pred, titul_za, dat_nar, mistonar, adresa, " +
                                "(select Top 1 spoj from fenix.clovek" +
                                " LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                                "Where fenix.clovek.clovek = {0} and (znak = 'EM' or znak = 'm') order by fenix.pok_kontakt.kontakt) AS internet_adresa, " +
                                "(select Top 1 spoj from fenix.clovek " +
                                "LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                                "Where fenix.clovek.clovek = {0} and znak = 'f' order by fenix.pok_kontakt.kontakt) AS fax, " +
                                "(select Top 1 spoj from fenix.clovek " +
                                "LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                                "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                                "Where fenix.clovek.clovek = {0} and (znak = 'P' or znak = 'tm') order by fenix.pok_kontakt.kontakt) AS telefon " +
                                "from fenix.clovek where fenix.clovek.clovek = {0}", subjektId)
                            .AsNoTracking()
                            .FirstOrDefault();
                    }

                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.PohDluznik)
                    {
                        FenixPohDluznik = dbContext.FenixPohDluznik
                           .FromSqlRaw(
                                  "SELECT jmeno, prijmeni, titul_pred, titul_za, narozeni, dluznik, active_zr, active_zr_hodnoty, active_zr_nabyti, " +
                                  "active_zr_notifik, aifo, aifo_overeni, akt_dluznik, centralni_reg_aktualizace, centralni_reg_overeni," +
                                  "cis_dluz, cislo_pro_trideni, ukonceni, duch, evidence, ico, adresa, prev_reg, id_zeme, kod_agendy, jm_dluz, " +
                                  "spojcislo, typ_dluz, uloha_aifo, ztp, " +
                                  "(SELECT Top 1 id_ds FROM fenix_ds where dluznik = {0} and master = 'A' and active = 1 order by id_ds DESC) AS id_ds, " +
                                  "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                                  "where poh_dluznik.dluznik = {0} and znak = 'E' order by poh_kontakt.kontakt) AS internet_adresa, " +
                                  "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                                  "where poh_dluznik.dluznik = {0} and znak = 'F' order by poh_kontakt.kontakt) AS fax, " +
                                  "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                                  "where poh_dluznik.dluznik = {0} and (znak = 'T' or znak = 'M') order by poh_kontakt.kontakt) AS telefon " +
                                  "FROM poh_dluznik where dluznik = {0}", subjektId)
                              .AsNoTracking()
                              .FirstOrDefault();
                    }

                    //Trvale bydliště
                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.Firma)
                    {
                        FenixAdresaTrvala = dbContext.FenixAdresa
                         .FromSqlRaw(
                            "SELECT TOP(1) fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr " +
                            "FROM kdf_adresa_vazba " +
                            "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                            "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 1 AND (obec <> '' or nazco <> '' or cisdom > 0) AND kdf_adresa_vazba.adr_master = 1 " +
                            "AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                         .AsNoTracking()
                         .FirstOrDefault();

                        //Hledam fyzicku adresu
                        if (FenixAdresaTrvala == null)
                            FenixAdresaTrvala = dbContext.FenixAdresa
                             .FromSqlRaw(
                                "SELECT TOP(1) fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr " +
                                "FROM kdf_adresa_vazba " +
                                "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                                "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 1 AND (obec <> '' or nazco <> '' or cisdom > 0) " +
                                "AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                             .AsNoTracking()
                             .FirstOrDefault();

                        if (FenixAdresaTrvala == null)
                            FenixAdresaTrvala = new FenixAdresa();

                        //Dorucovaci adresa
                        FenixAdresaDorucovaci = dbContext.FenixAdresa
                         .FromSqlRaw(
                            "SELECT TOP(1) fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr " +
                            "FROM kdf_adresa_vazba " +
                            "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                            "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 2 AND (obec <> '' or nazco <> '' or cisdom > 0) AND kdf_adresa_vazba.adr_master = 1 " +
                            "AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                         .AsNoTracking()
                         .FirstOrDefault();

                        //Hledam fyzicku adresu
                        if (FenixAdresaDorucovaci == null)
                            FenixAdresaDorucovaci = dbContext.FenixAdresa
                             .FromSqlRaw(
                                "SELECT TOP(1) fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr " +
                                "FROM kdf_adresa_vazba " +
                                "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                                "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 2 AND (obec <> '' or nazco <> '' or cisdom > 0) " +
                                "AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                             .AsNoTracking()
                             .FirstOrDefault();

                        if (FenixAdresaDorucovaci == null)
                            FenixAdresaDorucovaci = new FenixAdresa();


                        if (FenixAdresaDorucovaci != null)
                        {
                            if (FenixAdresaDorucovaci.TypAdresy == "R")
                            {
                                FenixAdresaDorucovaci = null;
                                FenixAdresaDorucovaci = new FenixAdresa();
                            }

                            if (FenixAdresaDorucovaci.TypAdresy == "Z")
                            {

                                FenixAdresa2Dorucovaci = dbContext.FenixAdresa2
                                  .FromSqlRaw(
                                     "SELECT TOP(1) fenix.kdf_adresa2.adresa, fenix.kdf_adresa2.psc_zahranicni, fenix.kdf_adresa2.cisdom_zahranicni, fenix.kdf_adresa2.stat " +
                                     "FROM kdf_adresa_vazba " +
                                     "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                                     "JOIN fenix.kdf_adresa2 ON fenix.kdf_adresa.adresa = fenix.kdf_adresa2.adresa " +
                                     "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 2 AND (obec <> '' or stat <> '' or cisdom_zahranicni <> '') " +
                                     " AND psc_zahranicni <> '' AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                                  .AsNoTracking()
                                  .FirstOrDefault();

                                if (FenixAdresa2Dorucovaci == null)
                                {
                                    FenixAdresaDorucovaci = null;
                                    FenixAdresaDorucovaci = new FenixAdresa();
                                }
                            }
                            else
                            {
                                if (FenixAdresa2Dorucovaci != null)
                                    FenixAdresa2Dorucovaci = null;
                            }
                        }
                        if (FenixAdresaTrvala != null)
                        {
                            if (FenixAdresaTrvala.TypAdresy == "R")
                            {
                                FenixAdresaTrvala = null;
                                FenixAdresaTrvala = new FenixAdresa();
                            }

                            if (FenixAdresaTrvala.TypAdresy == "Z")
                            {

                                FenixAdresa2Trvala = dbContext.FenixAdresa2
                                   .FromSqlRaw(
                                      "SELECT TOP(1) fenix.kdf_adresa2.adresa, fenix.kdf_adresa2.psc_zahranicni, fenix.kdf_adresa2.cisdom_zahranicni, fenix.kdf_adresa2.stat " +
                                      "FROM kdf_adresa_vazba " +
                                      "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                                      "JOIN fenix.kdf_adresa2 ON fenix.kdf_adresa.adresa = fenix.kdf_adresa2.adresa " +
                                      "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_typ = 1 AND (obec <> '' or stat <> '' or cisdom_zahranicni <> '') " +
                                      " AND psc_zahranicni  <> '' AND kdf_adresa_vazba.ek_sub = {0} order by fenix.kdf_adresa.adresa DESC", subjektId)
                                   .AsNoTracking()
                                   .FirstOrDefault();

                                if (FenixAdresa2Trvala == null)
                                {
                                    FenixAdresaTrvala = null;
                                    FenixAdresaTrvala = new FenixAdresa();
                                }
                            }
                            else
                            {
                                if (FenixAdresa2Trvala != null)
                                    FenixAdresa2Trvala = null;
                            }
                        }
                    }

                    if (FenixCiziClovek != null && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
                    {
                        if (FenixCiziClovek.Adresa != null)
                            FenixAdresa = dbContext.FenixAdresa.FromSqlRaw("SELECT * from fenix.kdf_adresa").Where(where => where.Adresa == FenixCiziClovek.Adresa).AsNoTracking().FirstOrDefault();
                    }

                    if (FenixClovek != null && subjektTyp == EnFenixSubejktTyp.Clovek)
                    {
                        if (FenixClovek.Adresa != null)
                            FenixAdresa = dbContext.FenixAdresa.FromSqlRaw("SELECT * from fenix.kdf_adresa").Where(where => where.Adresa == FenixClovek.Adresa).AsNoTracking().FirstOrDefault();
                    }
                    if (subjektId != 0 && subjektTyp == EnFenixSubejktTyp.PohDluznik)
                    {

                        FenixAdresaTrvala = dbContext.FenixAdresa
                            .FromSqlRaw(
                                 "SELECT TOP(1) poh_adr_dluznik.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adr as typ_adresy, cislo_bytu, naz_okr FROM poh_adr_dluznik " +
                                 "LEFT OUTER JOIN kdf_adresa ON kdf_adresa.adresa = poh_adr_dluznik.adresa " +
                                 "WHERE dluznik = {0} and poh_adr_dluznik.typ_adr = 'T'  order by poh_adr_dluznik.adresa DESC", subjektId)
                            .AsNoTracking()
                            .FirstOrDefault();

                        if (FenixAdresaTrvala == null)
                            FenixAdresaTrvala = new FenixAdresa();

                        FenixAdresaDorucovaci = dbContext.FenixAdresa
                           .FromSqlRaw(
                                "SELECT TOP(1) poh_adr_dluznik.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adr as typ_adresy, cislo_bytu, naz_okr FROM poh_adr_dluznik " +
                                "LEFT OUTER JOIN kdf_adresa ON kdf_adresa.adresa = poh_adr_dluznik.adresa " +
                                "WHERE dluznik = {0} and poh_adr_dluznik.typ_adr = 'D' order by poh_adr_dluznik.adresa DESC", subjektId)
                           .AsNoTracking()
                           .FirstOrDefault();

                        if (FenixAdresaDorucovaci == null)
                            FenixAdresaDorucovaci = new FenixAdresa();
                    }



                    AdresatSubjektu adresatSubjektu = new AdresatSubjektu();

                    adresatSubjektu.organizace = subjektId;
                    adresatSubjektu.organizaceTyp = subjektTyp;


                    if (FenixEkoSub != null && subjektTyp == EnFenixSubejktTyp.Firma)
                    {
                        adresatSubjektu.ObchodniNazev = FenixEkoSub.NazevOrganizace;
                        adresatSubjektu.Ic = FenixEkoSub.Ico;
                        adresatSubjektu.Dic = FenixEkoSub.Dic;
                        adresatSubjektu.Jmeno = FenixEkoSub.Jmeno;
                        adresatSubjektu.Prijmeni = FenixEkoSub.Prijmeni;
                        adresatSubjektu.TitulPred = FenixEkoSub.titulPred;
                        adresatSubjektu.TitulZa = FenixEkoSub.TitulZa;

                        if (FenixEkoSub.DatNar != null)
                            adresatSubjektu.DatumNarozeni = FenixEkoSub.DatNar.Value;
                        adresatSubjektu.PoznamkaSubjektu = FenixEkoSub.Poznamka;
                        adresatSubjektu.TypSubjektu = FenixEkoSub.TypOsoby;
                        if (FenixEkoSub.InternetAdresa != null)
                        {
                            adresatSubjektu.Email = FenixEkoSub.InternetAdresa;
                        }
                        adresatSubjektu.IdDb = FenixEkoSub.IdDs;
                        adresatSubjektu.PlDph = FenixEkoSub.Pldph;
                        adresatSubjektu.TypCinnosti = FenixEkoSub.TypCinnosti;
                    }

                    if (FenixCiziClovek != null && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
                    {
                        adresatSubjektu.Ic = FenixCiziClovek.Ico;
                        adresatSubjektu.Jmeno = FenixCiziClovek.Jmeno;
                        adresatSubjektu.Prijmeni = FenixCiziClovek.Prijmeni;
                        adresatSubjektu.TitulPred = FenixCiziClovek.titulPred;
                        adresatSubjektu.TitulZa = FenixCiziClovek.TitulZa;

                        if (FenixCiziClovek.DatNar != null)
                            adresatSubjektu.DatumNarozeni = FenixCiziClovek.DatNar.Value;
                        adresatSubjektu.PoznamkaSubjektu = FenixCiziClovek.Poznamka;
                        adresatSubjektu.TypSubjektu = FenixCiziClovek.TypOsoby;
                        if (FenixCiziClovek.InternetAdresa != null)
                        {
                            adresatSubjektu.Email = FenixCiziClovek.InternetAdresa;
                        }
                    }

                    if (FenixClovek != null && subjektTyp == EnFenixSubejktTyp.Clovek)
                    {
                        adresatSubjektu.Jmeno = FenixClovek.Jmeno;
                        adresatSubjektu.Prijmeni = FenixClovek.Prijmeni;
                        adresatSubjektu.TitulPred = FenixClovek.titulPred;
                        adresatSubjektu.TitulZa = FenixClovek.TitulZa;
                        if (FenixClovek.DatNar != null)
                            adresatSubjektu.DatumNarozeni = FenixClovek.DatNar.Value;
                        adresatSubjektu.PoznamkaSubjektu = FenixClovek.Poznamka;
                        adresatSubjektu.MistoNarozeni = FenixClovek.MistoNar;
                        adresatSubjektu.TypSubjektu = "F";
                        if (FenixClovek.InternetAdresa != null)
                        {
                            adresatSubjektu.Email = FenixClovek.InternetAdresa;
                        }
                    }

                    if (FenixPohDluznik != null && subjektTyp == EnFenixSubejktTyp.PohDluznik)
                    {
                        adresatSubjektu.Jmeno = FenixPohDluznik.Jmeno;
                        adresatSubjektu.Prijmeni = FenixPohDluznik.Prijmeni;
                        adresatSubjektu.TitulPred = FenixPohDluznik.TitulPred;
                        adresatSubjektu.TitulZa = FenixPohDluznik.TitulZa;
                        adresatSubjektu.TypSubjektu = FenixPohDluznik.Typ.ToString();
                        if (FenixPohDluznik.DatumNarozeni != null)
                            adresatSubjektu.DatumNarozeni = FenixPohDluznik.DatumNarozeni.Value;
                        if (FenixPohDluznik.InternetAdresa != null)
                        {
                            adresatSubjektu.Email = FenixPohDluznik.InternetAdresa;
                        }
                        adresatSubjektu.IdDb = FenixPohDluznik.IdDs;
                    }
                    if (subjektTyp == EnFenixSubejktTyp.PohDluznik)
                    {
                        if (FenixAdresaDorucovaci != null)
                        {
                            adresatSubjektu.Adresa = FenixAdresaDorucovaci.Adresa;
                            if (FenixAdresaDorucovaci.Psc != null)
                                adresatSubjektu.Psc = FenixAdresaDorucovaci.Psc;
                            adresatSubjektu.Obec = FenixAdresaDorucovaci.Obec;
                            adresatSubjektu.CastObec = FenixAdresaDorucovaci.CastObec;
                            adresatSubjektu.Ulice = FenixAdresaDorucovaci.Ulice;
                            adresatSubjektu.TypCislaDomu = FenixAdresaDorucovaci.TypCislaDomu;
                            adresatSubjektu.CisOrientacni = FenixAdresaDorucovaci.CisOrientacni;
                            adresatSubjektu.ZnakCisOrientacni = FenixAdresaDorucovaci.ZnakCisOrientacni;
                            adresatSubjektu.NazMesCast = FenixAdresaDorucovaci.NazMesCast;
                            adresatSubjektu.DodaciPosta = FenixAdresaDorucovaci.DodaciPosta;
                            adresatSubjektu.PoBox = FenixAdresaDorucovaci.PoBox;
                            adresatSubjektu.TypAdresy = FenixAdresaDorucovaci.TypAdresy;
                            adresatSubjektu.CisloBytu = FenixAdresaDorucovaci.CisloBytu;
                            adresatSubjektu.Cisdom = FenixAdresaDorucovaci.Cisdom;
                            adresatSubjektu.NazOkr = FenixAdresaDorucovaci.NazOkr;
                            if (FenixAdresaDorucovaci.TypCislaDomu == "E")
                                adresatSubjektu.EvidencniCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                            else
                                adresatSubjektu.PopisneCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                        }
                        else
                            FenixAdresaDorucovaci = new FenixAdresa();


                        if (FenixAdresaTrvala != null)
                        {
                            adresatSubjektu.AdresaTrvala = FenixAdresaTrvala.Adresa;
                            if (FenixAdresaTrvala.Psc != null)
                                adresatSubjektu.PscTrvala = FenixAdresaTrvala.Psc;
                            adresatSubjektu.ObecTrvala = FenixAdresaTrvala.Obec;
                            adresatSubjektu.CastObecTrvala = FenixAdresaTrvala.CastObec;
                            adresatSubjektu.UliceTrvala = FenixAdresaTrvala.Ulice;
                            adresatSubjektu.TypCislaDomuTrvala = FenixAdresaTrvala.TypCislaDomu;
                            adresatSubjektu.CisOrientacniTrvala = FenixAdresaTrvala.CisOrientacni;
                            adresatSubjektu.ZnakCisOrientacniTrvala = FenixAdresaTrvala.ZnakCisOrientacni;
                            adresatSubjektu.NazMesCastTrvala = FenixAdresaTrvala.NazMesCast;
                            adresatSubjektu.DodaciPostaTrvala = FenixAdresaTrvala.DodaciPosta;
                            adresatSubjektu.PoBoxTrvala = FenixAdresaTrvala.PoBox;
                            adresatSubjektu.TypAdresyTrvala = FenixAdresaTrvala.TypAdresy;
                            adresatSubjektu.CisloBytuTrvala = FenixAdresaTrvala.CisloBytu;
                            adresatSubjektu.CisdomTrvala = FenixAdresaTrvala.Cisdom;
                            adresatSubjektu.NazOkrTrvala = FenixAdresaTrvala.NazOkr;
                            if (FenixAdresaTrvala.TypCislaDomu == "E")
                                adresatSubjektu.EvidencniCisloTrvala = FenixAdresaTrvala.Cisdom.ToString();
                            else
                                adresatSubjektu.PopisneCisloTrvala = FenixAdresaTrvala.Cisdom.ToString();
                        }
                        else
                            FenixAdresaTrvala = new FenixAdresa();
                        adresatSubjektu.NastavAdresu();
                    }
                    if (subjektTyp == EnFenixSubejktTyp.Firma)
                    {
                        if (FenixAdresaDorucovaci != null)
                        {
                            adresatSubjektu.Adresa = FenixAdresaDorucovaci.Adresa;
                            if (FenixAdresaDorucovaci.Psc != null)
                                adresatSubjektu.Psc = FenixAdresaDorucovaci.Psc;
                            adresatSubjektu.Obec = FenixAdresaDorucovaci.Obec;
                            adresatSubjektu.CastObec = FenixAdresaDorucovaci.CastObec;
                            adresatSubjektu.Ulice = FenixAdresaDorucovaci.Ulice;
                            adresatSubjektu.TypCislaDomu = FenixAdresaDorucovaci.TypCislaDomu;
                            adresatSubjektu.CisOrientacni = FenixAdresaDorucovaci.CisOrientacni;
                            adresatSubjektu.ZnakCisOrientacni = FenixAdresaDorucovaci.ZnakCisOrientacni;
                            adresatSubjektu.NazMesCast = FenixAdresaDorucovaci.NazMesCast;
                            adresatSubjektu.DodaciPosta = FenixAdresaDorucovaci.DodaciPosta;
                            adresatSubjektu.PoBox = FenixAdresaDorucovaci.PoBox;
                            adresatSubjektu.TypAdresy = FenixAdresaDorucovaci.TypAdresy;
                            adresatSubjektu.CisloBytu = FenixAdresaDorucovaci.CisloBytu;
                            adresatSubjektu.Cisdom = FenixAdresaDorucovaci.Cisdom;
                            adresatSubjektu.NazOkr = FenixAdresaDorucovaci.NazOkr;
                            if (FenixAdresaDorucovaci.TypCislaDomu == "E")
                                adresatSubjektu.EvidencniCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                            else
                                adresatSubjektu.PopisneCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                            if (FenixAdresa2Dorucovaci != null)
                            {
                                adresatSubjektu.PscZahranicni = FenixAdresa2Dorucovaci.PscZahranicni;
                                adresatSubjektu.CisdomZahranicni = FenixAdresa2Dorucovaci.CisdomZahranicni;
                                adresatSubjektu.Stat = FenixAdresa2Dorucovaci.Stat;
                            }
                        }
                        else
                            FenixAdresaDorucovaci = new FenixAdresa();


                        if (FenixAdresaTrvala != null)
                        {
                            adresatSubjektu.AdresaTrvala = FenixAdresaTrvala.Adresa;
                            if (FenixAdresaTrvala.Psc != null)
                                adresatSubjektu.PscTrvala = FenixAdresaTrvala.Psc;
                            adresatSubjektu.ObecTrvala = FenixAdresaTrvala.Obec;
                            adresatSubjektu.CastObecTrvala = FenixAdresaTrvala.CastObec;
                            adresatSubjektu.UliceTrvala = FenixAdresaTrvala.Ulice;
                            adresatSubjektu.TypCislaDomuTrvala = FenixAdresaTrvala.TypCislaDomu;
                            adresatSubjektu.CisOrientacniTrvala = FenixAdresaTrvala.CisOrientacni;
                            adresatSubjektu.ZnakCisOrientacniTrvala = FenixAdresaTrvala.ZnakCisOrientacni;
                            adresatSubjektu.NazMesCastTrvala = FenixAdresaTrvala.NazMesCast;
                            adresatSubjektu.DodaciPostaTrvala = FenixAdresaTrvala.DodaciPosta;
                            adresatSubjektu.PoBoxTrvala = FenixAdresaTrvala.PoBox;
                            adresatSubjektu.TypAdresyTrvala = FenixAdresaTrvala.TypAdresy;
                            adresatSubjektu.CisloBytuTrvala = FenixAdresaTrvala.CisloBytu;
                            adresatSubjektu.CisdomTrvala = FenixAdresaTrvala.Cisdom;
                            adresatSubjektu.NazOkrTrvala = FenixAdresaTrvala.NazOkr;
                            if (FenixAdresaTrvala.TypCislaDomu == "E")
                                adresatSubjektu.EvidencniCisloTrvala = FenixAdresaTrvala.Cisdom.ToString();
                            else
                                adresatSubjektu.PopisneCisloTrvala = FenixAdresaTrvala.Cisdom.ToString();
                            if (FenixAdresa2Trvala != null)
                            {
                                adresatSubjektu.PscZahranicniTrvala = FenixAdresa2Trvala.PscZahranicni;
                                adresatSubjektu.CisdomZahranicniTrvala = FenixAdresa2Trvala.CisdomZahranicni;
                                adresatSubjektu.StatTrvala = FenixAdresa2Trvala.Stat;
                            }
                        }
                        else
                            FenixAdresaTrvala = new FenixAdresa();

                        adresatSubjektu.NastavAdresu();

                    }

                    if (subjektTyp == EnFenixSubejktTyp.CizíČlověk || subjektTyp == EnFenixSubejktTyp.Clovek)
                    {
                        if (FenixAdresa != null && (subjektTyp == EnFenixSubejktTyp.Clovek ? FenixClovek != null : FenixCiziClovek != null))
                        {
                            //clovek nebo cizi clovek je fyzicka osoba
                            if (subjektTyp == EnFenixSubejktTyp.Clovek || FenixCiziClovek.TypOsoby == "F")
                            {
                                adresatSubjektu.AdresaTrvala = FenixAdresa.Adresa;
                                if (FenixAdresa.Psc != null)
                                    adresatSubjektu.PscTrvala = FenixAdresa.Psc;
                                adresatSubjektu.ObecTrvala = FenixAdresa.Obec;
                                adresatSubjektu.CastObecTrvala = FenixAdresa.CastObec;
                                adresatSubjektu.UliceTrvala = FenixAdresa.Ulice;
                                adresatSubjektu.TypCislaDomuTrvala = FenixAdresa.TypCislaDomu;
                                adresatSubjektu.CisOrientacniTrvala = FenixAdresa.CisOrientacni;
                                adresatSubjektu.ZnakCisOrientacniTrvala = FenixAdresa.ZnakCisOrientacni;
                                adresatSubjektu.NazMesCastTrvala = FenixAdresa.NazMesCast;
                                adresatSubjektu.DodaciPostaTrvala = FenixAdresa.DodaciPosta;
                                adresatSubjektu.PoBoxTrvala = FenixAdresa.PoBox;
                                adresatSubjektu.TypAdresyTrvala = FenixAdresa.TypAdresy;
                                adresatSubjektu.CisloBytuTrvala = FenixAdresa.CisloBytu;
                                adresatSubjektu.CisdomTrvala = FenixAdresa.Cisdom;
                                adresatSubjektu.NazOkrTrvala = FenixAdresa.NazOkr;
                                if (FenixAdresa.TypCislaDomu == "E")
                                    adresatSubjektu.EvidencniCisloTrvala = FenixAdresa.Cisdom.ToString();
                                else
                                    adresatSubjektu.PopisneCisloTrvala = FenixAdresa.Cisdom.ToString();
                            }
                            else
                            // cizi clovek je firma
                            {
                                adresatSubjektu.Adresa = FenixAdresa.Adresa;
                                if (FenixAdresa.Psc != null)
                                    adresatSubjektu.Psc = FenixAdresa.Psc;
                                adresatSubjektu.Obec = FenixAdresa.Obec;
                                adresatSubjektu.CastObec = FenixAdresa.CastObec;
                                adresatSubjektu.Ulice = FenixAdresa.Ulice;
                                adresatSubjektu.TypCislaDomu = FenixAdresa.TypCislaDomu;
                                adresatSubjektu.CisOrientacni = FenixAdresa.CisOrientacni;
                                adresatSubjektu.ZnakCisOrientacni = FenixAdresa.ZnakCisOrientacni;
                                adresatSubjektu.NazMesCast = FenixAdresa.NazMesCast;
                                adresatSubjektu.DodaciPosta = FenixAdresa.DodaciPosta;
                                adresatSubjektu.PoBox = FenixAdresa.PoBox;
                                adresatSubjektu.TypAdresy = FenixAdresa.TypAdresy;
                                adresatSubjektu.CisloBytu = FenixAdresa.CisloBytu;
                                adresatSubjektu.Cisdom = FenixAdresa.Cisdom;
                                adresatSubjektu.NazOkr = FenixAdresa.NazOkr;
                                if (FenixAdresa.TypCislaDomu == "E")
                                    adresatSubjektu.EvidencniCislo = FenixAdresa.Cisdom.ToString();
                                else
                                    adresatSubjektu.PopisneCislo = FenixAdresa.Cisdom.ToString();
                            }
                            adresatSubjektu.NastavAdresu();
                        }
                    }

                    // pokud neni zadny udaj o adrese ani kontakt, tak nepridavam do seznamu adresatu
                    if (adresatSubjektu.AdresaKomplet == "" && adresatSubjektu.AdresaKompletTrvala == ""
                        && adresatSubjektu.Email == "" && adresatSubjektu.IdDb == null)
                    {
                    }

                    else
                    {
                        adresaPoradi++;
                        adresatSubjektu.Radek = adresaPoradi;
                        AdresatSubjektuSeznam.Add(adresatSubjektu);
                    }
                }
            }
        }

        /// <summary>
        ///     načte záznam podle IdFenix (EkoSub)
        /// </summary>
        /// <param name="dbContext">Databázový kontext, ze kterého probíhá načítání</param>
        /// <param name="typSubejktu">typ subjektu: 10 - Clovek, 20 - Cizi, 30 - Firma</param>
        /// <param name="sub">IdFenix</param>
        public void NactiDleFenixEkoSub(KonektorDbContext dbContext, int typSubejktu, int sub)
        {
            EnFenixSubejktTyp subjektTyp = TypSubejktConvertor.GetSubejktTyp(typSubejktu);
            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.Firma)
            {
                FenixEkoSub = dbContext.FenixEkoSub
                    .FromSqlRaw(
                          "SELECT (SELECT Top 1 id_ds FROM fenix_ds where ek_sub = {0} and master = 'A' and active = 1 order by id_ds DESC) AS id_ds, kdf_ekosub.ek_sub, dic_ico, kdf_ekosub.dic_eu, naz_org, ico, typ_os, telefon, fax, internet_adresa, poznamka, prijmeni, jmeno, titul_pred, titul_za, dat_nar, nazev, pldph, typ_cinnosti " +
                        "FROM kdf_ekosub " +
                        "Left OUTER JOIN kdf_ekosub_pfo ON kdf_ekosub.ek_sub = kdf_ekosub_pfo.ek_sub " +
                        "Left OUTER JOIN ban_zeme ON kdf_ekosub.id_zeme = ban_zeme.id_zeme " +
                        "WHERE kdf_ekosub.ek_sub = {0}", sub)
                    .AsNoTracking()
                    .FirstOrDefault();
            }

            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
            {
                FenixCiziClovek = dbContext.FenixCiziClovek
                    .FromSqlRaw(
                        "select ico, typ_os, poznamka,  prijmeni, jmeno, titul_pred, titul_za, narozeni, adresa, " +
                        "(select Top 1 spoj from fenix.pok_cizi_cl " +
                        "LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                        "Where fenix.pok_cizi_cl.cizi_clovek = {0} and (znak = 'EM' or znak = 'm') order by fenix.pok_kontakt.kontakt) AS internet_adresa, " +
                        "(select Top 1 spoj from fenix.pok_cizi_cl " +
                        "LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                        "Where fenix.pok_cizi_cl.cizi_clovek = {0} and znak = 'f' order by fenix.pok_kontakt.kontakt) AS fax, " +
                        "(select Top 1 spoj from fenix.pok_cizi_cl" +
                        " LEFT OUTER JOIN fenix.pok_vaz_cc_kontakt ON fenix.pok_cizi_cl.cizi_clovek = fenix.pok_vaz_cc_kontakt.cizi_clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_cc_kontakt.kontakt " +
                        "Where fenix.pok_cizi_cl.cizi_clovek = {0} and (znak = 'P' or znak = 'tm') order by fenix.pok_kontakt.kontakt) AS telefon " +
                        "from fenix.pok_cizi_cl where fenix.pok_cizi_cl.cizi_clovek = {0}", sub)
                    .FirstOrDefault();
            }

            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.Clovek)
            {
                FenixClovek = dbContext.FenixClovek
                    .FromSqlRaw(
                        "select ico, poznamka, prijmeni, jmeno, titul_pred, titul_za, dat_nar, mistonar, adresa, " +
                        "(select Top 1 spoj from fenix.clovek" +
                        " LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                        "Where fenix.clovek.clovek = {0} and (znak = 'EM' or znak = 'm') order by fenix.pok_kontakt.kontakt) AS internet_adresa, " +
                        "(select Top 1 spoj from fenix.clovek " +
                        "LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                        "Where fenix.clovek.clovek = {0} and znak = 'f' order by fenix.pok_kontakt.kontakt) AS fax, " +
                        "(select Top 1 spoj from fenix.clovek " +
                        "LEFT OUTER JOIN fenix.pok_vaz_mc_kontakt ON fenix.clovek.clovek = fenix.pok_vaz_mc_kontakt.clovek " +
                        "LEFT OUTER JOIN fenix.pok_kontakt ON fenix.pok_kontakt.kontakt = fenix.pok_vaz_mc_kontakt.kontakt " +
                        "Where fenix.clovek.clovek = {0} and (znak = 'P' or znak = 'tm') order by fenix.pok_kontakt.kontakt) AS telefon " +
                        "from fenix.clovek where fenix.clovek.clovek = {0}", sub)
                    .FirstOrDefault();
            }

            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.PohDluznik)
            {
                FenixPohDluznik = dbContext.FenixPohDluznik
                   .FromSqlRaw(
                       "SELECT jmeno, prijmeni, titul_pred, titul_za, narozeni, id_ds, " +
                        "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                        "where poh_dluznik.dluznik = {0} and znak = 'E' order by poh_kontakt.kontakt) AS internet_adresa, " +
                        "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                        "where poh_dluznik.dluznik = {0} and znak = 'F' order by poh_kontakt.kontakt) AS fax, " +
                        "(SELECT Top 1 spoj FROM poh_dluznik LEFT OUTER JOIN poh_kontakt ON poh_dluznik.dluznik = poh_kontakt.dluznik " +
                        "where poh_dluznik.dluznik = {0} and (znak = 'T' or znak = 'M') order by poh_kontakt.kontakt) AS telefon " +
                        "FROM poh_dluznik LEFT JOIN rob24ds ON poh_dluznik.prev_reg = rob24ds.pco where dluznik = {0}", sub)
                    .FirstOrDefault();
            }

            //adresa subjektu do dokumentu
            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.Firma)
            {
                FenixAdresa = dbContext.FenixAdresa
                    .FromSqlRaw(
                        "SELECT fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr FROM kdf_adresa_vazba " +
                        "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                        "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() AND kdf_adresa_vazba.adr_master = 1 " +
                        "AND kdf_adresa_vazba.ek_sub = {0}", sub)
                    .FirstOrDefault();

                if (FenixAdresa == null)
                    FenixAdresa = dbContext.FenixAdresa.FromSqlRaw(
                            "SELECT fenix.kdf_adresa.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adresy, cislo_bytu, naz_okr FROM kdf_adresa_vazba " +
                            "JOIN fenix.kdf_adresa ON fenix.kdf_adresa.adresa = kdf_adresa_vazba.adresa " +
                            "WHERE kdf_adresa_vazba.stav = 1 AND fenix.kdf_adresa.platnost_od <= GETDATE() " +
                            "AND kdf_adresa_vazba.ek_sub = {0}", sub)
                        .FirstOrDefault();
            }

            if (FenixCiziClovek != null && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
            {
                if (FenixCiziClovek.Adresa != null)
                    FenixAdresa = dbContext.FenixAdresa.FromSqlRaw("SELECT * from fenix.kdf_adresa")
                        .Where(where => where.Adresa == FenixCiziClovek.Adresa).FirstOrDefault();
            }

            if (FenixClovek != null && subjektTyp == EnFenixSubejktTyp.Clovek)
            {
                if (FenixClovek.Adresa != null)
                    FenixAdresa = dbContext.FenixAdresa.FromSqlRaw("SELECT * from fenix.kdf_adresa").Where(where => where.Adresa == FenixClovek.Adresa)
                        .FirstOrDefault();
            }
            if (sub != 0 && subjektTyp == EnFenixSubejktTyp.PohDluznik)
            {

                FenixAdresaTrvala = dbContext.FenixAdresa
                    .FromSqlRaw(
                            "SELECT poh_adr_dluznik.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adr as typ_adresy, cislo_bytu, naz_okr FROM poh_adr_dluznik " +
                            "LEFT OUTER JOIN kdf_adresa ON kdf_adresa.adresa = poh_adr_dluznik.adresa " +
                            "WHERE dluznik = {0}", sub)

                    .Where(where => where.TypAdresy == "T")
                    .FirstOrDefault();

                FenixAdresaDorucovaci = dbContext.FenixAdresa
                    .FromSqlRaw(
                        "SELECT poh_adr_dluznik.adresa, psc, obec, nazco, ulice, cisdom, znakdc, ciso, porc, nazmescast, dodaci_posta, po_box, typ_adr as typ_adresy, cislo_bytu, naz_okr FROM poh_adr_dluznik " +
                        "LEFT OUTER JOIN kdf_adresa ON kdf_adresa.adresa = poh_adr_dluznik.adresa " +
                        "WHERE dluznik = {0}", sub)
                    .Where(where => where.TypAdresy == "D")
                    .FirstOrDefault();
            }

            TAdresy = new tAdresy();
            TAdresaElektronicka = new tAdresaElektronicka();
            TAdresaTrvala = new tAdresaPostovni();
            TAdresaDoruc = new tAdresaPostovni();
            TAdresaDS = new tAdresaDS();
            TIdentifikatorSubjekt = new tIdentifikator();
            TIdentifikatorAdresaTrvala = new tIdentifikator();
            TIdentifikatorAdresaEl = new tIdentifikator();
            TIdentifikatorAdresaDoruc = new tIdentifikator();


            //vyplneni adresy z fenixu do TSubjektu v XML
            Adresy = TAdresy;
            Adresy.AdresaElektronicka[0] = TAdresaElektronicka;
            Adresy.AdresaElektronicka[0].Identifikator = TIdentifikatorAdresaEl;
            Adresy.AdresaPostovni[0] = TAdresaTrvala;
            Adresy.AdresaPostovni[1] = TAdresaDoruc;
            Adresy.AdresaPostovni[0].Identifikator = TIdentifikatorAdresaTrvala;
            Adresy.AdresaPostovni[1].Identifikator = TIdentifikatorAdresaDoruc;
            Adresy.AdresaDS = TAdresaDS;
            //identifikator
            Identifikator[0] = TIdentifikatorSubjekt;

            Adresy.AdresaPostovni[0].TypAdresy = tAdresaPostovniTypAdresy.TrvaleBydliste;

            if (FenixEkoSub != null)
            {
                switch (FenixEkoSub.TypOsoby)
                {
                    case "F":
                        TypSubjektu = tSubjektTypSubjektu.FO;
                        break;
                    case "P":
                        TypSubjektu = tSubjektTypSubjektu.OSVC;
                        break;
                    case "B":
                        TypSubjektu = tSubjektTypSubjektu.PO;
                        break;
                }

                ObchodniNazev = FenixEkoSub.NazevOrganizace;
                IC = FenixEkoSub.Ico.ToString();
                Jmeno = FenixEkoSub.Jmeno;
                Prijmeni = FenixEkoSub.Prijmeni;
                TitulPred = FenixEkoSub.titulPred;
                TitulZa = FenixEkoSub.TitulZa;
                if (FenixEkoSub.DatNar != null)
                {
                    DatumNarozeni = FenixEkoSub.DatNar.Value;
                    DatumNarozeniSpecified = true;
                }
                Poznamka = FenixEkoSub.Poznamka;

                if (TypSubjektu == tSubjektTypSubjektu.FO)
                    Adresy.AdresaPostovni[0].Zeme = FenixEkoSub.NazevZeme;
                else
                    Adresy.AdresaPostovni[1].Zeme = FenixEkoSub.NazevZeme;
                if (FenixEkoSub.InternetAdresa != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.mail;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixEkoSub.InternetAdresa;
                }
                else if (FenixEkoSub.Telefon != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.tel;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixEkoSub.Telefon;
                }
                else if (FenixEkoSub.Fax != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.fax;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixEkoSub.Fax;
                }


                Adresy.AdresaDS.IdDb = FenixEkoSub.IdDs;

            }


            if (FenixCiziClovek != null && subjektTyp == EnFenixSubejktTyp.CizíČlověk)
            {
                switch (FenixCiziClovek.TypOsoby)
                {
                    case "F":
                        TypSubjektu = tSubjektTypSubjektu.FO;
                        break;
                    case "P":
                        TypSubjektu = tSubjektTypSubjektu.OSVC;
                        break;
                }

                IC = FenixCiziClovek.Ico.ToString();
                Jmeno = FenixCiziClovek.Jmeno;
                Prijmeni = FenixCiziClovek.Prijmeni;
                TitulPred = FenixCiziClovek.titulPred;
                TitulZa = FenixCiziClovek.TitulZa;
                if (FenixCiziClovek.DatNar != null)
                {
                    DatumNarozeni = FenixCiziClovek.DatNar.Value;
                    DatumNarozeniSpecified = true;
                }
                Poznamka = FenixCiziClovek.Poznamka;

                if (FenixCiziClovek.InternetAdresa != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.mail;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixCiziClovek.InternetAdresa;
                }
                else if (FenixCiziClovek.Telefon != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.tel;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixCiziClovek.Telefon;
                }
                else if (FenixCiziClovek.Fax != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.fax;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixCiziClovek.Fax;
                }
            }


            if (FenixClovek != null)
            {
                TypSubjektu = tSubjektTypSubjektu.FO;
                Jmeno = FenixClovek.Jmeno;
                Prijmeni = FenixClovek.Prijmeni;
                TitulPred = FenixClovek.titulPred;
                TitulZa = FenixClovek.TitulZa;
                if (FenixClovek.DatNar != null)
                {
                    DatumNarozeni = FenixClovek.DatNar.Value;
                    DatumNarozeniSpecified = true;
                }
                Poznamka = FenixClovek.Poznamka;
                MistoNarozeni = FenixClovek.MistoNar;

                if (FenixClovek.InternetAdresa != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.mail;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixClovek.InternetAdresa;
                }
                else if (FenixClovek.Telefon != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.tel;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixClovek.Telefon;
                }
                else if (FenixClovek.Fax != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.fax;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixClovek.Fax;
                }
            }

            if (FenixPohDluznik != null)
            {
                TypSubjektu = tSubjektTypSubjektu.FO;
                Jmeno = FenixPohDluznik.Jmeno;
                Prijmeni = FenixPohDluznik.Prijmeni;
                TitulPred = FenixPohDluznik.TitulPred;
                TitulZa = FenixPohDluznik.TitulZa;
                if (FenixPohDluznik.DatumNarozeni != null)
                {
                    DatumNarozeni = FenixPohDluznik.DatumNarozeni.Value;
                    DatumNarozeniSpecified = true;
                }

                if (FenixPohDluznik.InternetAdresa != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.mail;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixPohDluznik.InternetAdresa;
                }
                else if (FenixPohDluznik.Telefon != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.tel;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixPohDluznik.Telefon;
                }
                else if (FenixPohDluznik.Fax != null)
                {
                    Adresy.AdresaElektronicka[0].Typ = tAdresaElektronickaTyp.fax;
                    Adresy.AdresaElektronicka[0].Kontakt = FenixPohDluznik.Fax;
                }
                Adresy.AdresaDS.IdDb = FenixPohDluznik.IdDs;
            }



            if (FenixAdresa != null)
            {
                if (TypSubjektu == tSubjektTypSubjektu.FO)
                {

                    Adresy.AdresaPostovni[0].Obec = FenixAdresa.Obec;
                    Adresy.AdresaPostovni[0].CastObce = FenixAdresa.CastObec;
                    Adresy.AdresaPostovni[0].Ulice = FenixAdresa.Ulice;
                    Adresy.AdresaPostovni[0].MestskaCast = FenixAdresa.NazMesCast;
                    if (FenixAdresa.TypCislaDomu == "E")
                        Adresy.AdresaPostovni[0].EvidencniCislo = FenixAdresa.Cisdom.ToString();
                    else
                        Adresy.AdresaPostovni[0].PopisneCislo = FenixAdresa.Cisdom.ToString();
                    if (FenixAdresa.CisOrientacni != null && FenixAdresa.CisOrientacni > 0)
                        Adresy.AdresaPostovni[0].OrientacniCislo = FenixAdresa.CisOrientacni.ToString();
                    if (FenixAdresa.Psc > 0)
                        Adresy.AdresaPostovni[0].Psc = FenixAdresa.Psc.ToString();
                    Adresy.AdresaPostovni[0].DodaciPosta = FenixAdresa.DodaciPosta;
                    if (FenixAdresa.NazOkr != "0")
                        Adresy.AdresaPostovni[0].Okres = FenixAdresa.NazOkr;
                    if (FenixAdresa.PoBox != "0")
                        Adresy.AdresaPostovni[0].POBOX = FenixAdresa.PoBox;
                    if (string.IsNullOrEmpty(Adresy.AdresaPostovni[0].Zeme))
                        Adresy.AdresaPostovni[0].Zeme = "Česká republika";
                }
                else //PO, OSVC
                {
                    Adresy.AdresaPostovni[1].Obec = FenixAdresa.Obec;
                    Adresy.AdresaPostovni[1].CastObce = FenixAdresa.CastObec;
                    Adresy.AdresaPostovni[1].Ulice = FenixAdresa.Ulice;
                    Adresy.AdresaPostovni[1].MestskaCast = FenixAdresa.NazMesCast;
                    if (FenixAdresa.TypCislaDomu == "E")
                        Adresy.AdresaPostovni[1].EvidencniCislo = FenixAdresa.Cisdom.ToString();
                    else
                        Adresy.AdresaPostovni[1].PopisneCislo = FenixAdresa.Cisdom.ToString();
                    if (FenixAdresa.CisOrientacni != null && FenixAdresa.CisOrientacni > 0)
                        Adresy.AdresaPostovni[1].OrientacniCislo = FenixAdresa.CisOrientacni.ToString();
                    if (FenixAdresa.Psc > 0)
                        Adresy.AdresaPostovni[1].Psc = FenixAdresa.Psc.ToString();
                    Adresy.AdresaPostovni[1].DodaciPosta = FenixAdresa.DodaciPosta;
                    if (FenixAdresa.NazOkr != "0")
                        Adresy.AdresaPostovni[1].Okres = FenixAdresa.NazOkr;
                    if (FenixAdresa.PoBox != "0")
                        Adresy.AdresaPostovni[1].POBOX = FenixAdresa.PoBox;
                    if (string.IsNullOrEmpty(Adresy.AdresaPostovni[1].Zeme))
                        Adresy.AdresaPostovni[1].Zeme = "Česká republika";
                }
            }

            if (FenixAdresaTrvala != null)
            {
                Adresy.AdresaPostovni[0].Obec = FenixAdresaTrvala.Obec;
                Adresy.AdresaPostovni[0].CastObce = FenixAdresaTrvala.CastObec;
                Adresy.AdresaPostovni[0].Ulice = FenixAdresaTrvala.Ulice;
                Adresy.AdresaPostovni[0].MestskaCast = FenixAdresaTrvala.NazMesCast;
                if (FenixAdresaTrvala.TypCislaDomu == "E")
                    Adresy.AdresaPostovni[0].EvidencniCislo = FenixAdresaTrvala.Cisdom.ToString();
                else
                    Adresy.AdresaPostovni[0].PopisneCislo = FenixAdresaTrvala.Cisdom.ToString();
                if (FenixAdresaTrvala.CisOrientacni != null && FenixAdresaTrvala.CisOrientacni > 0)
                    Adresy.AdresaPostovni[0].OrientacniCislo = FenixAdresaTrvala.CisOrientacni.ToString();
                if (FenixAdresaTrvala.Psc > 0)
                    Adresy.AdresaPostovni[0].Psc = FenixAdresaTrvala.Psc.ToString();
                Adresy.AdresaPostovni[0].DodaciPosta = FenixAdresaTrvala.DodaciPosta;
                if (FenixAdresaTrvala.NazOkr != "0")
                    Adresy.AdresaPostovni[0].Okres = FenixAdresaTrvala.NazOkr;
                if (FenixAdresaTrvala.PoBox != "0")
                    Adresy.AdresaPostovni[0].POBOX = FenixAdresaTrvala.PoBox;
                if (string.IsNullOrEmpty(Adresy.AdresaPostovni[0].Zeme))
                    Adresy.AdresaPostovni[0].Zeme = "Česká republika";
            }
            if (FenixAdresaDorucovaci != null)
            {

                Adresy.AdresaPostovni[1].Obec = FenixAdresaDorucovaci.Obec;
                Adresy.AdresaPostovni[1].CastObce = FenixAdresaDorucovaci.CastObec;
                Adresy.AdresaPostovni[1].Ulice = FenixAdresaDorucovaci.Ulice;
                Adresy.AdresaPostovni[1].MestskaCast = FenixAdresaDorucovaci.NazMesCast;
                if (FenixAdresaDorucovaci.TypCislaDomu == "E")
                    Adresy.AdresaPostovni[1].EvidencniCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                else
                    Adresy.AdresaPostovni[1].PopisneCislo = FenixAdresaDorucovaci.Cisdom.ToString();
                if (FenixAdresaDorucovaci.CisOrientacni != null && FenixAdresaDorucovaci.CisOrientacni > 0)
                    Adresy.AdresaPostovni[1].OrientacniCislo = FenixAdresaDorucovaci.CisOrientacni.ToString();
                if (FenixAdresaDorucovaci.Psc > 0)
                    Adresy.AdresaPostovni[1].Psc = FenixAdresaDorucovaci.Psc.ToString();
                Adresy.AdresaPostovni[1].DodaciPosta = FenixAdresaDorucovaci.DodaciPosta;
                if (FenixAdresaDorucovaci.NazOkr != "0")
                    Adresy.AdresaPostovni[1].Okres = FenixAdresaDorucovaci.NazOkr;
                if (FenixAdresaDorucovaci.PoBox != "0")
                    Adresy.AdresaPostovni[1].POBOX = FenixAdresaDorucovaci.PoBox;
                if (string.IsNullOrEmpty(Adresy.AdresaPostovni[1].Zeme))
                    Adresy.AdresaPostovni[1].Zeme = "Česká republika";
            }
        }

        /// <remarks/>
        public void AddIdentifikator(tIdentifikator identifikator)
        {
            Array.Resize(ref identifikatorField, identifikatorField.Length + 1);
            identifikatorField[identifikatorField.Length - 1] = identifikator;
        }
        /// <remarks/>
        [XmlElement("Identifikator")]
        public tIdentifikator[] Identifikator
        {
            get
            {
                return identifikatorField;
            }
            set
            {
                identifikatorField = value;
            }
        }


        /// <remarks/>
        public tSubjektTypSubjektu TypSubjektu
        {
            get
            {
                return typSubjektuField;
            }
            set
            {
                typSubjektuField = value;
            }
        }

        /// <remarks/>
        public string ObchodniNazev
        {
            get
            {
                return obchodniNazevField;
            }
            set
            {
                obchodniNazevField = value;
            }
        }

        /// <remarks/>
        public string IC
        {
            get
            {
                return icField;
            }
            set
            {
                icField = value;
            }
        }

        /// <remarks/>
        [XmlElement(DataType = "date")]
        public DateTime DatumNarozeni
        {
            get
            {
                return datumNarozeniField;
            }
            set
            {
                datumNarozeniField = value;
            }
        }

        /// <remarks/>
        [XmlIgnore]
        public bool DatumNarozeniSpecified
        {
            get
            {
                return datumNarozeniFieldSpecified;
            }
            set
            {
                datumNarozeniFieldSpecified = value;
            }
        }

        /// <remarks/>
        public string MistoNarozeni
        {
            get
            {
                return mistoNarozeniField;
            }
            set
            {
                mistoNarozeniField = value;
            }
        }

        /// <remarks/>
        public string Jmeno
        {
            get
            {
                return jmenoField;
            }
            set
            {
                jmenoField = value;
            }
        }

        /// <remarks/>
        public string Prijmeni
        {
            get
            {
                return prijmeniField;
            }
            set
            {
                prijmeniField = value;
            }
        }

        /// <remarks/>
        public string Osloveni
        {
            get
            {
                return osloveniField;
            }
            set
            {
                osloveniField = value;
            }
        }

        /// <remarks/>
        public string TitulPred
        {
            get
            {
                return titulPredField;
            }
            set
            {
                titulPredField = value;
            }
        }

        /// <remarks/>
        public string TitulZa
        {
            get
            {
                return titulZaField;
            }
            set
            {
                titulZaField = value;
            }
        }

        /// <remarks/>
        public string FunkceUtvarPopis
        {
            get
            {
                return funkceUtvarPopisField;
            }
            set
            {
                funkceUtvarPopisField = value;
            }
        }

        /// <remarks/>
        public string FunkceUtvarIdentifikator
        {
            get
            {
                return funkceUtvarIdentifikatorField;
            }
            set
            {
                funkceUtvarIdentifikatorField = value;
            }
        }

        /// <remarks/>
        public string Poznamka
        {
            get
            {
                return poznamkaField;
            }
            set
            {
                poznamkaField = value;
            }
        }


        /// <remarks/>
        public tAdresy Adresy
        {
            get
            {
                return adresyField;
            }
            set
            {
                adresyField = value;
            }
        }

        /// <remarks/>
        public tSubjektDoplnujiciData DoplnujiciData
        {
            get
            {
                return doplnujiciDataField;
            }
            set
            {
                doplnujiciDataField = value;
            }
        }
    }
}
