/*
 * Exposes to COM a set of calls into the eObec filing service through SslConnector and records
 * number reservations in the database. The write-only Aplikace, Uzivatel and GConnect values must
 * be set first, because every method builds a fresh SslConnector and initialises it with them.
 * RezervujCisloJednaci creates a document in the service and saves the reservation through
 * mDbServer. If the save fails, it cancels that document again. Other methods store files, create
 * a dispatch from a stored address and read delivery results. A failure reported by the service is
 * raised as an Exception carrying the service's error text.
 */
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl;
using static Syvafen.Fenix.Pohl.Core.Spol;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Data;
using Syvafen.Fenix.Pohl.Pohledavky;
using Syvafen.Fenix.SSL.eObec;
using System;

namespace Syvafen.Fenix.Pohl.SpisovaSluzba
{
    /// <summary>
    /// ComClass exposes the class to COM under the given class, interface and event identifiers,
    /// and IPohlEObec is named as its default interface.
    /// </summary>
    [Microsoft.VisualBasic.ComClass("749DF3BB-2AF3-4EBC-AB2A-89BBDE844073", "DEEE30F0-B651-4F64-AE70-3E09B450DF55", "E831B10A-29FD-4320-9E31-BFC13DE33F78")]
    [System.Runtime.InteropServices.ComDefaultInterface(typeof(IPohlEObec))]
    public class CPohlEObec : ComInterfaces.IPohlEObec
    {
        //------------------------------------------------------
        private CDbServer mDbServer;
        //------------------------------------------------------
        private string mGConnect;
        private string mAplikace;
        private string mUzivatel;
        /// <summary>
        /// mIdDokumentuZeSpisovky and mCisloJednaci are set only after a reservation has been both
        /// created in the service and saved; a failed call leaves the previous values readable.
        /// </summary>
        private string mIdDokumentuZeSpisovky;
        private string mCisloJednaci;

        public string Aplikace
        {
            set { mAplikace = value; }
        }
        public string Uzivatel
        {
            set { mUzivatel = value; }
        }
        public string GConnect
        {
            set { mGConnect = value; }
        }
        public string IdDokumentuZeSpisovky
        {
            get { return mIdDokumentuZeSpisovky; }
        }
        public string CisloJednaci
        {
            get { return mCisloJednaci; }
        }

        public void RezervujCisloJednaci(string aVec, string aSpisId, string aRezervovanoKym, DateTime aRezervovanoKdy, int aIdDokumentuFenix, double aIcoMajitele)
        {
            string ident_spisu_ze_spisovky = string.Empty;
            string cislo_jednaci = string.Empty;
            string ident_dokumentu_ze_spisove_sluzby = string.Empty;
            string chyba = string.Empty;

            var sslConnector = new SslConnector();
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);

            // The service returns the reference number and document identifier through the ref
            // strings; a false result throws with the service's error text before anything is
            // written to the database.
            if (!sslConnector.ZalozVlastniDokument(aVec, aSpisId, ref cislo_jednaci, ref ident_spisu_ze_spisovky, ref ident_dokumentu_ze_spisove_sluzby, ref chyba))
            {
                //dosloi k chybě
                throw new Exception(chyba);
            }

            var cPohRezervaceDokum = new CPohRezervaceDokum();
            cPohRezervaceDokum.ident_dokumentu_ze_spisovky = ident_dokumentu_ze_spisove_sluzby;
            cPohRezervaceDokum.cislo_jednaci = cislo_jednaci;
            // Stores the numeric value of the eObec member of enTypSpisovky as a short.
            cPohRezervaceDokum.spisovka_kod = Convert.ToInt16(enTypSpisovky.enTypSpisovky_eObec);
            cPohRezervaceDokum.vec = aVec;
            cPohRezervaceDokum.rezervovano_kym = aRezervovanoKym;
            cPohRezervaceDokum.rezervovano_kdy = aRezervovanoKdy;
            cPohRezervaceDokum.fenix_id = aIdDokumentuFenix;
            // The COM caller passes the owner ICO as a double, so 12345678.0 becomes 12345678m
            // here.
            cPohRezervaceDokum.ico_majitele = Convert.ToDecimal(aIcoMajitele);

            try
            {
                cPohRezervaceDokum.UlozitNovouRezervaciDokumentu(mDbServer);
                mCisloJednaci = cislo_jednaci;
                mIdDokumentuZeSpisovky = ident_dokumentu_ze_spisove_sluzby;
            }
            catch (Exception ex)
            {
                // Cancels the document just created in the service so that no service document is
                // left without its database record, then rethrows with the save error's message
                // appended; if the cancellation itself fails, its exception propagates instead.
                ZrusRezervaciCislaJednaciho(ident_dokumentu_ze_spisove_sluzby);
                throw new Exception("Nepodařilo se rezervovat číslo jednací. " + ex.Message);
            }
        }

        /// <summary>
        /// Cancels a document in the service by its identifier and does not touch the database
        /// record.
        /// </summary>
        public void ZrusRezervaciCislaJednaciho(string aIdDokumentu)
        {
            string chyba = string.Empty;
            var sslConnector = new SslConnector();
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);
            if (!sslConnector.StornoDokumentu(aIdDokumentu, ref chyba))
            {
                //dosloi k chybě
                throw new Exception(chyba);
            }
        }


        /// <summary>
        /// Stores the bytes as a file of the given document and returns the new file id through
        /// aIdSouboru. It then renames the document to aJmenoSouboru. Either step failing throws
        /// with the service's error text.
        /// </summary>
        public void UlozSoubor(string aIdDokumentu, byte[] aData, string aJmenoSouboru, string aNazev, ref string aIdSouboru)
        {
            string chyba = string.Empty;
            var sslConnector = new SslConnector();
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);
            if (!sslConnector.UlozSoubor(aIdDokumentu, aData, aJmenoSouboru, aNazev, ref aIdSouboru, ref chyba))
            {
                //dosloi k chybě
                throw new Exception(chyba);
            }

            //pokud je volano na základě obslužné metody v communication objektu v ObsluhaSpisova, tak se musí změnit
            //název dokumentu, jinak bude mít stejný název jako dokument, který je na spisovce již uložen, při ukládání
            //komunikačním objektem by v tomto metématu se nemělo nic stát
            if (sslConnector.ZmenDokumentNazev(aIdDokumentu, aJmenoSouboru, ref chyba) == false)
            {
                // At this point the upload has already succeeded and only the rename has failed.
                throw new Exception(chyba);
            }
        }

        public void UlozSoubor(string aIdDokumentu, string aData, string aJmenoSouboru, string aNazev, ref string aIdSouboru)
        {
            byte[] bData = null;
            // Converts the text to bytes with StringToPoleBytu, then stores them and renames the
            // document to aNazev, throwing on failure in either step.
            bData = Core.Spol.StringToPoleBytu(aData);

            string chyba = string.Empty;
            var sslConnector = new SslConnector();
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);
            if (!sslConnector.UlozSoubor(aIdDokumentu, bData, aJmenoSouboru, aNazev, ref aIdSouboru, ref chyba))
            {
                //dosloi k chybě
                throw new Exception(chyba);
            }

            //pokud je volano na základě obslužné metody v communication objektu v ObsluhaSpisova, tak se musí změnit
            //název dokumentu, jinak bude mít stejný název jako dokument, který je na spisovce již uložen, při ukládání
            //komunikačním objektem by v tomto metématu se nemělo nic stát
            if (!sslConnector.ZmenDokumentNazev(aIdDokumentu, aNazev, ref chyba))
            {
                throw new Exception(chyba);
            }
        }


        ////' vypraveni dokumentu ==== start ====

        public void ZalozVypraveni(ref int aIdAdresaProSpisovku, ref string aVypraveniId)
        {
            var sslConnector = new SslConnector();
            string ChybaLog = string.Empty;
            string VypraveniExterniId = string.Empty;
            string OutputVypraveniId = string.Empty;
            SslConnector.ETyoOsobyVypraveni SslETypOsoby = default;
            string LhutaT30 = string.Empty;
            string SslTypZaslaniDokumentu = "5";

            CPohAdrProSpisovku AdrP = new CPohAdrProSpisovku();
            // The address is loaded from the database by its id; zero or a negative id throws
            // before the service connector is initialised.
            if (aIdAdresaProSpisovku > 0)
            {
                AdrP.NaplintSeDleIdAdresaProSpisovku(aIdAdresaProSpisovku, mDbServer);
            }
            else
            {
                throw new Exception("Chybí adresa pro spisovku.");
            }
            //' převod typu osoby
            if (AdrP.typ_adresata == 0)
            {
                // typ_adresata 0 maps to a natural person, and every other value, 1 included, maps
                // to a legal person.
                SslETypOsoby = SslConnector.ETyoOsobyVypraveni.fyzickaOsoba; ////' FO
            }
            else
            {
                SslETypOsoby = SslConnector.ETyoOsobyVypraveni.PravniOsoba; ////' PO
            }

            //' nastavit připojení k základní spisovce
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);

            // Sends the stored address, tied to the main document id kept with it, to the service.
            // The dispatch id comes back through OutputVypraveniId, and a false result throws with
            // the service's log text.
            if (!sslConnector.ZalozVypraveni(AdrP.id_hlavni_dokum_ve_spisovce, SslETypOsoby, AdrP.jmeno, AdrP.prijmeni,
                AdrP.ulice_a_vp, AdrP.cis_domovni, AdrP.cis_orient, AdrP.cast_obce, AdrP.obec,
                AdrP.psc, AdrP.dodaci_posta, AdrP.stat, AdrP.rodne_cislo, AdrP.datum_nar,
                LhutaT30, AdrP.ico_firmy, AdrP.nazev_firmy, AdrP.nazev_firmy, SslTypZaslaniDokumentu,
                AdrP.zpusob_doruceni, AdrP.postovni_sluzby, ref VypraveniExterniId, ref OutputVypraveniId, ref ChybaLog))
            {
                throw new Exception(ChybaLog);
            }
            // aVypraveniId is written only on success, so a failed call leaves the caller's value
            // unchanged.
            aVypraveniId = OutputVypraveniId;
        }

        ////' vypraveni dokumentu ==== konec ====

        public void NactiDoruceni(string aIdDokumentuVEzopu, string aGuidPohybu, ref DateTime aDatumDoruceni, ref enZpusobDoruceniVeSpisovce aZpusobDoruceni)
        {
            var sslConnector = new SslConnector();
            SslConnector.EVysledekDoruceni outVysledekDoruceni = default;
            string ErrorLog = string.Empty;

            //' nastavit připojení k základní spisovce
            sslConnector.Initialize(mGConnect, mAplikace, mUzivatel);

            // ToString on the string argument returns the same identifier, and the delivery date
            // is written straight into the caller's aDatumDoruceni.
            if (!sslConnector.NactiDoruceni(aIdDokumentuVEzopu.ToString(), // aIdDokumentu
                ref aDatumDoruceni, ref outVysledekDoruceni, ref ErrorLog))
            {

                throw new Exception(ErrorLog);
            }

            // doruceno, OddaneKDodejeDoruceno and Vyzvednuto map to
            // enZpusobDoruceniVeSpisovce_DodejkouDoruceno, and Vraceno maps to
            // enZpusobDoruceniVeSpisovce_Neurceno; any other result leaves aZpusobDoruceni as the
            // caller passed it.
            switch (outVysledekDoruceni)
            {
                case (SslConnector.EVysledekDoruceni.doruceno):
                case (SslConnector.EVysledekDoruceni.OddaneKDodejeDoruceno):
                case (SslConnector.EVysledekDoruceni.Vyzvednuto):
                    aZpusobDoruceni = enZpusobDoruceniVeSpisovce.enZpusobDoruceniVeSpisovce_DodejkouDoruceno;
                    break;
                case (SslConnector.EVysledekDoruceni.Vraceno):
                    aZpusobDoruceni = enZpusobDoruceniVeSpisovce.enZpusobDoruceniVeSpisovce_Neurceno;
                    break;
                default:
                    break;
            }
        }

        private void Initialize()
        {
            mDbServer = null;
        }

        /// <summary>
        /// Initialize clears mDbServer first, and the server from CUniServer.DbServer then replaces
        /// it for the reservation and address queries.
        /// </summary>
        public CPohlEObec() : base()
        {
            Initialize();
            mDbServer = CUniServer.DbServer();
        }
    }
}
