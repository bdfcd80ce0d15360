/*
 * Carries the result of an authorization check as a serializable data contract: the register,
 * agenda, activity and access purpose given at construction, the resulting state, and an integer
 * mask of permitted attributes. The mask is read as a flags enum chosen by Registr, either ROB or
 * ROS. The helpers turn a single flag into a yes/no check, into OK or no-permission text, or into
 * a Czech display label. A token starts in the OpravneniNenalezeno state; the state and the mask
 * change only through their public setters.
 */
namespace Syvafen.IDM.Business
{
    using System;
    using System.Runtime.Serialization;

    /// <summary>
    /// Autorizační token
    /// </summary>
    [DataContract]
    public sealed class AutorizacniToken
    {
        /// <summary>
        /// Kód aplikace
        /// </summary>
        [DataMember]
        public String KodAplikace { get; set; }

        /// <summary>
        /// Výčet oprávněných atributů.
        /// </summary>
        [DataMember]
        public Int32 VycetAtributu { get; set; }

        /// <summary>
        /// Popis stavu
        /// </summary>
        [DataMember]
        public String PopisStavu { get; set; }

        /// <summary>
        /// Stav AutorizacniTokenu.
        /// </summary>
        [DataMember]
        public enStavAutorizace StavAutorizace { get; set; }

        /// <summary>
        /// Registry
        /// </summary>
        [DataMember]
        public enRegistr Registr { get; set; }

        /// <summary>
        /// Kód agendy
        /// </summary>
        [DataMember]
        public String KodAgenda { get; set; }

        /// <summary>
        /// Kód činnosti
        /// </summary>
        [DataMember]
        public String KodCinnosti { get; set; }

        /// <summary>
        /// Název agendové role
        /// </summary>
        [DataMember]
        public String NazevAgendovaRole { get; set; }

        /// <summary>
        /// Důvod / Účel přístupu
        /// </summary>
        [DataMember]
        public String DuvodUcelPristupu { get; set; }

        /// <summary>
        /// Slouží pro vyhodnocení oprávnění atributu.
        /// </summary>
        /// <param name="opravneni">Oprávnění atributu</param>
        /// <returns>True, pokud je oprávnění aktivní</returns>
        private bool JeOpravneniPolozky(enOpravneniROB opravneni)
        {
            bool jeAktivni = false;
            // The mask counts only for the ROB register; for any other Registr the answer is false
            // regardless of the bits.
            if (Registr == enRegistr.ROB)
            {
                enOpravneniROB tmp = (enOpravneniROB)VycetAtributu;
                // HasFlag is true only when every bit of opravneni is set in the mask: with a mask
                // of 6, a flag valued 2 gives true and one valued 1 gives false, and a combined
                // flag needs all of its bits.
                jeAktivni = tmp.HasFlag(opravneni);
            }

            return jeAktivni;
        }

        /// <summary>
        /// Slouží pro vyhodnocení oprávnění atributu.
        /// </summary>
        /// <param name="opravneni">Oprávnění atributu</param>
        /// <returns>True, pokud je oprávnění aktivní</returns>
        public bool JeOpravneniPolozky(enOpravneniROS opravneni)
        {
            bool jeAktivni = false;
            // Same check for the ROS register, so a ROB token answers false here even when the bit
            // is set.
            if (Registr == enRegistr.ROS)
            {
                // The cast does not check that the integer is a defined combination; unknown bits
                // are carried along.
                enOpravneniROS tmp = (enOpravneniROS)VycetAtributu;
                jeAktivni = tmp.HasFlag(opravneni);
            }

            return jeAktivni;
        }

        /// <summary>
        /// Returns the Czech display label of one ROB attribute; a combined flag or a value without
        /// a case falls through and yields an empty string.
        /// </summary>
        public String CeskyNazevPolozky(enOpravneniROB opravneni)
        {
            string toret = "";
            switch (opravneni)
            {
                case enOpravneniROB.Aifo:
                {
                    toret = "AIFO";
                    break;
                }

                case enOpravneniROB.Prijmeni:
                {
                    toret = "Příjmení";
                    break;
                }

                case enOpravneniROB.Jmeno:
                {
                    toret = "Jméno";
                    break;
                }

                case enOpravneniROB.AdresaPobytu:
                {
                    toret = "Adresa místa pobytu";
                    break;
                }

                case enOpravneniROB.DorucovaciAdresa:
                {
                    toret = "Doručovací adresa";
                    break;
                }

                case enOpravneniROB.DatumNarozeni:
                {
                    toret = "Datum narození";
                    break;
                }

                case enOpravneniROB.MistoNarozeni:
                {
                    toret = "Místo narození";
                    break;
                }

                case enOpravneniROB.DatumUmrti:
                {
                    toret = "Datum úmrtí";
                    break;
                }

                case enOpravneniROB.MistoUmrti:
                {
                    toret = "Místo úmrtí";
                    break;
                }

                // Gets the same label as DatovaSchrankaROS in the ROS overload.
                case enOpravneniROB.DatovaSchrankaROB:
                {
                    toret = "Identifikátor datové schránky";
                    break;
                }

                case enOpravneniROB.Doklad:
                {
                    toret = "Záznam o zřízení datové schránky";
                    break;
                }

                case enOpravneniROB.Bok:
                {
                    toret = "Čísla elektronicky čitelných identifikačních dokladů";
                    break;
                }

                case enOpravneniROB.Obcanstvi:
                {
                    toret = "Státní občanství";
                    break;
                }

                case enOpravneniROB.DatumPravniMociUmrti:
                {
                    toret = "Datum práv. moci rozhodnutí soudu o prohlášení za mrtvého";
                    break;
                }

                case enOpravneniROB.RodnePrijmeni:
                {
                    toret = "Rodné příjmení";
                    break;
                }

                case enOpravneniROB.Pohlavi:
                {
                    toret = "Pohlaví";
                    break;
                }

                case enOpravneniROB.RodinnyStavPartnerstvi:
                {
                    toret = "Rodinný stav / Partnerství";
                    break;
                }

                case enOpravneniROB.OmezeniSvepravnosti:
                {
                    toret = "Omezení svéprávnosti";
                    break;
                }

                case enOpravneniROB.Email:
                {
                    toret = "Email";
                    break;
                }

                case enOpravneniROB.Telefon:
                {
                    toret = "Telefon";
                    break;
                }

                case enOpravneniROB.Certifikat:
                {
                    toret = "Certifikát";
                    break;
                }
            }

            return toret;
        }

        /// <summary>
        /// Czech label for one ROS attribute, with the same empty-string result for combined or
        /// unlisted values.
        /// </summary>
        public String CeskyNazevPolozky(enOpravneniROS opravneni)
        {
            string toret = "";
            switch (opravneni)
            {
                case enOpravneniROS.DatovaSchrankaROS:
                {
                    toret = "Identifikátor datové schránky";
                    break;
                }

                case enOpravneniROS.ObchodniNazev:
                {
                    toret = "Obchodní název";
                    break;
                }

                case enOpravneniROS.PravniForma:
                {
                    toret = "Právní forma";
                    break;
                }

                case enOpravneniROS.PravniStav:
                {
                    toret = "Právní stav";
                    break;
                }

                case enOpravneniROS.FyzickaOsoba:
                {
                    toret = "Podnikající fyzická osoba";
                    break;
                }

                case enOpravneniROS.AdresaSidla:
                {
                    toret = "Adresa sídla";
                    break;
                }

                case enOpravneniROS.Provozovny:
                {
                    toret = "Provozovny";
                    break;
                }

                case enOpravneniROS.StatutarniOrgany:
                {
                    toret = "Statutární orgány";
                    break;
                }

                case enOpravneniROS.DatumVznikuOpravneni:
                {
                    toret = "Datum vzniku oprávnění";
                    break;
                }

                case enOpravneniROS.DatumZanikuOpravneni:
                {
                    toret = "Datum zániku oprávnění";
                    break;
                }

                case enOpravneniROS.Ico:
                {
                    toret = "IČ";
                    break;
                }
            }

            return toret;
        }

        /// <summary>
        /// Turns the ROB check into display text; that check is false outside the ROB register, so
        /// a ROS token always gets the no-permission text here.
        /// </summary>
        public String DejStavPolozky(enOpravneniROB opravneni)
        {
            string toret = "Není oprávnění";
            if (JeOpravneniPolozky(opravneni))
            {
                toret = "OK";
            }

            return toret;
        }

        /// <summary>
        /// Slouží pro vyhodnocení oprávnění atributu.
        /// </summary>
        /// <param name="opravneni">Oprávnění atributu</param>
        /// <returns>Stav oprávnění</returns>
        public String DejStavPolozky(enOpravneniROS opravneni)
        {
            // Mirrors the ROB variant, so a ROB token always gets the no-permission text here.
            string toret = "Není oprávnění";
            if (JeOpravneniPolozky(opravneni))
            {
                toret = "OK";
            }

            return toret;
        }

        /// <summary>
        /// Sets the request context and the not-found state; KodAplikace, NazevAgendovaRole,
        /// PopisStavu and the mask stay unset, the mask at zero with no attribute bit set.
        /// DataContractSerializer does not run constructors, so a deserialized token takes its
        /// state only from the serialized members.
        /// </summary>
        public AutorizacniToken(enRegistr Registr, String KodAgenda, String KodCinnosti, String DuvodUcelPristupu)
        {
            this.Registr = Registr;
            // A new token starts as not found and stays so until a caller sets another state.
            this.StavAutorizace = enStavAutorizace.OpravneniNenalezeno;
            this.KodAgenda = KodAgenda;
            this.KodCinnosti = KodCinnosti;
            this.DuvodUcelPristupu = DuvodUcelPristupu;
        }
    }
}
