/*
 * Copies state-tagged items from the Syvafen.KZR.ISZR.Services.Interfaces types onto the
 * properties of a RobOsoba: place and legal date of death, citizenship, data box, delivery and
 * residence addresses, documents, birth surname, gender, e-mail, phone, partnership status, legal
 * capacity and certificates. Each method first clears the properties it owns, so a call fully
 * replaces what an earlier fill left there. It then copies the value only when the item's state is
 * unspecified or OK. For lists, it copies only the entries that pass that test. Every accepted
 * item can raise the shared DatumAktualizace to its zmenaCas, and most outcomes add the item's
 * Czech name from token.CeskyNazevPolozky to the caller's log. DatumAktualizace is only ever
 * raised here, never reset, so the caller's starting value acts as a floor and the order of calls
 * does not change the final value.
 */
namespace Syvafen.KZR.Business {
    using Syvafen.IDM.Business;
    using Syvafen.Core;
    using Syvafen.IDM.ISZR;
    using Syvafen.KZR.ISZR.Services.Interfaces;
    using System;
    using System.Collections.Generic;
    using System.Linq;

    public partial class RobOsoba {

        /// <summary>
        /// Naplní místo úmrtí
        /// </summary>
        /// <param name="mistoUmrti">Stav místa úmrtí</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitMistoUmrti(Syvafen.KZR.ISZR.Services.Interfaces.IMistoUmrtiStavType mistoUmrti, AutorizacniToken token, ref List<String> log) {

            // Clear all four place-of-death properties up front: at most one item type sets a pair
            // of them, and the others must not keep values from an earlier fill.
            this.UmrtiMistoMOPKod = null;
            this.UmrtiMistoObecKod = null;
            this.UmrtiMistoText = null;
            this.UmrtiMistoStatText = null;
            // Logging starts as true, so a null item is still logged; only an item whose state is
            // specified and not OK suppresses the log entry.
            Boolean zalogovat = true;
            if (mistoUmrti != null) {
                // An unspecified state counts as OK. For example, stavSpecified false passes,
                // stavSpecified true with stav OK passes, and stavSpecified true with any other
                // stav falls to the else branch.
                if (!mistoUmrti.stavSpecified || mistoUmrti.stav == StavType.OK) {
                    // Item is checked against a domestic place type and a foreign place type from
                    // five namespaces; the checks are separate ifs, but Item has one runtime type,
                    // so at most one branch matches. An Item of none of these types leaves all
                    // four properties null but is still logged.
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.MistoCrType) {
                        // The obec flag counts only when obecSpecified is also true. With
                        // obecSpecified true and obec true, Value becomes the municipality code;
                        // in every other case the same Value goes to UmrtiMistoMOPKod.
                        if (((Syvafen.KZR.ISZR.MistoCrType)mistoUmrti.Item).obecSpecified && ((Syvafen.KZR.ISZR.MistoCrType)mistoUmrti.Item).obec) {
                            this.UmrtiMistoObecKod = ((Syvafen.KZR.ISZR.MistoCrType)mistoUmrti.Item).Value;
                        } else {
                            this.UmrtiMistoMOPKod = ((Syvafen.KZR.ISZR.MistoCrType)mistoUmrti.Item).Value;
                        }

                    }
                    // A foreign place fills the free-text place and the country, and leaves both
                    // code properties null.
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.MistoSvetType) {
                        this.UmrtiMistoText = ((Syvafen.KZR.ISZR.MistoSvetType)mistoUmrti.Item).MistoSvet;
                        // The country is stored as the text that ToString gives for Stat, not as
                        // the Stat value itself.
                        this.UmrtiMistoStatText = ((Syvafen.KZR.ISZR.MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }
                    // Same domestic-place split as above, applied to the type from the RobCtiAifo
                    // namespace.
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType) {
                        if (((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoUmrti.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoUmrti.Item).obec) {
                            this.UmrtiMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoUmrti.Item).Value;
                        } else {
                            this.UmrtiMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoCrType)mistoUmrti.Item).Value;
                        }
                    }
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType) {
                        this.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType)mistoUmrti.Item).MistoSvet;
                        this.UmrtiMistoStatText = ((Syvafen.KZR.ISZR.RobCtiAifo.MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }
                    // Same domestic-place split for the RobCtiHromadneAifo namespace; the foreign
                    // branch below mirrors the earlier ones.
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType) {
                        if (((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoUmrti.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoUmrti.Item).obec) {
                            this.UmrtiMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoUmrti.Item).Value;
                        } else {
                            this.UmrtiMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoCrType)mistoUmrti.Item).Value;
                        }
                    }
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType) {
                        this.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType)mistoUmrti.Item).MistoSvet;
                        this.UmrtiMistoStatText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo.MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }
                    // The RobCtiAifo2 and RobCtiHromadneAifo2 types get the same handling as the
                    // three namespaces above.
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)
                    {
                        if (((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoUmrti.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoUmrti.Item).obec)
                        {
                            this.UmrtiMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoUmrti.Item).Value;
                        }
                        else
                        {
                            this.UmrtiMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoCrType)mistoUmrti.Item).Value;
                        }
                    }
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)
                    {
                        this.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)mistoUmrti.Item).MistoSvet;
                        this.UmrtiMistoStatText = ((Syvafen.KZR.ISZR.RobCtiAifo2.MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)
                    {
                        if (((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoUmrti.Item).obecSpecified && ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoUmrti.Item).obec)
                        {
                            this.UmrtiMistoObecKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoUmrti.Item).Value;
                        }
                        else
                        {
                            this.UmrtiMistoMOPKod = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoCrType)mistoUmrti.Item).Value;
                        }
                    }
                    if (mistoUmrti.Item is Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType)
                    {
                        this.UmrtiMistoText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType)mistoUmrti.Item).MistoSvet;
                        this.UmrtiMistoStatText = ((Syvafen.KZR.ISZR.RobCtiHromadneAifo2.MistoSvetType)mistoUmrti.Item).Stat.ToString();
                    }


                    // Raise DatumAktualizace only to a later zmenaCas. For example, a stored value
                    // of 5 March and a zmenaCas of 1 March leaves 5 March, so across all fill
                    // methods it ends as the latest change time seen.
                    if (mistoUmrti.zmenaCasSpecified && this.DatumAktualizace < mistoUmrti.zmenaCas) {
                        this.DatumAktualizace = mistoUmrti.zmenaCas;
                    }
                } else {
                    // A specified non-OK state leaves the properties cleared and writes no log
                    // entry.
                    zalogovat = false;
                }
            }
            // The log receives the item's Czech display name from the token, not the value that
            // was filled in.
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.MistoUmrti));
            }
        }

        /// <summary>
        /// Naplní datum pravní moci úmrtí
        /// </summary>
        /// <param name="datumPravniMociUmrti">Stav data pravní moci úmrtí</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitDatumPravniMociUmrti(Syvafen.KZR.ISZR.Services.Interfaces.IDatumPravniMociUmrtiStavType datumPravniMociUmrti, AutorizacniToken token, ref List<String> log) {
            // The date is cleared first, so a null, empty or rejected item leaves no date from an
            // earlier fill.
            this.UmrtiDatumPmRozhodnuti = null;
            Boolean zalogovat = true;
            // DateTime.MinValue is treated like a missing item: the date stays null, the state is
            // not examined, and the item is still logged.
            if (datumPravniMociUmrti != null && datumPravniMociUmrti.Value != DateTime.MinValue) {
                if (!datumPravniMociUmrti.stavSpecified || datumPravniMociUmrti.stav == StavType.OK) {
                    this.UmrtiDatumPmRozhodnuti = datumPravniMociUmrti.Value;
                    if (datumPravniMociUmrti.zmenaCasSpecified && this.DatumAktualizace < datumPravniMociUmrti.zmenaCas) {
                        this.DatumAktualizace = datumPravniMociUmrti.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.DatumUmrti));
            }
        }

        /// <summary>
        /// Naplní státní občanství
        /// </summary>
        /// <param name="seznamObcanstvi">Stav seznam občanství</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitStatniObcanstvi(Syvafen.KZR.ISZR.Services.Interfaces.IObcanstviStavType[] seznamObcanstvi, AutorizacniToken token, ref List<String> log) {
            // StatniObcanstvi becomes a comma-joined list rather than a single value; it is reset
            // before the list is rebuilt.
            this.StatniObcanstvi = string.Empty;
            // Unlike the single-value methods, logging starts false and is turned on by a null
            // list or by at least one accepted entry. An empty array, or one whose entries are all
            // rejected, writes no log entry.
            Boolean zalogovat = false;
            List<String> obcanstvi = new List<string>();
            if (seznamObcanstvi != null) {
                foreach (Syvafen.KZR.ISZR.Services.Interfaces.IObcanstviStavType stavObcanstvi in seznamObcanstvi) {
                    // Stricter than the other methods: an entry is accepted only when its state is
                    // both specified and OK, so entries with an unspecified state are skipped.
                    if (stavObcanstvi.stavSpecified && stavObcanstvi.stav == StavType.OK) {
                        zalogovat = true;
                        obcanstvi.Add(stavObcanstvi.Value.ToString());
                        if (stavObcanstvi.zmenaCasSpecified && this.DatumAktualizace < stavObcanstvi.zmenaCas) {
                            this.DatumAktualizace = stavObcanstvi.zmenaCas;
                        }
                    }
                }
            } else {
                // A null list is logged and leaves StatniObcanstvi as the empty string.
                zalogovat = true;
            }
            // Each accepted value is turned into text with ToString and joined in input order. For
            // example, two accepted entries A and B give "A,B", and no accepted entries give "".
            this.StatniObcanstvi = String.Join(",", obcanstvi.ToArray());
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Obcanstvi));
            }
        }

        /// <summary>
        /// Naplní datovou schránku
        /// </summary>
        /// <param name="datovaSchranka">Stav datové schránky</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitDatovaSchranka(Syvafen.KZR.ISZR.Services.Interfaces.IDatovaSchrankaStavType datovaSchranka, AutorizacniToken token, ref List<String> log) {
            // The data box ID is cleared first, so a null or rejected item leaves Idds null.
            this.Idds = null;
            Boolean zalogovat = true;
            if (datovaSchranka != null) {
                if (!datovaSchranka.stavSpecified || datovaSchranka.stav == StavType.OK) {
                    this.Idds = datovaSchranka.Value;
                    if (datovaSchranka.zmenaCasSpecified && this.DatumAktualizace < datovaSchranka.zmenaCas) {
                        this.DatumAktualizace = datovaSchranka.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.DatovaSchrankaROB));
            }
        }

        /// <summary>
        /// Naplní doručovací adresu
        /// </summary>
        /// <param name="dorucovaciAdresa">Stav doručovací adresy</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitDorucovaciAdresa(Syvafen.KZR.ISZR.Services.Interfaces.IDorucovaciAdresaStavType dorucovaciAdresa, AutorizacniToken token, ref List<String> log) {

            // All four delivery-address properties are cleared first, because a given typAdresy
            // fills at most one of the three text properties.
            this.DorucovaciAdresaKod = null;
            this.DorucovaciAdresaText = null;
            this.DorucovaciAdresaDodavaciSchranka = null;
            this.DorucovaciAdresaPostovniPrihradka = null;
            Boolean zalogovat = true;
            if (dorucovaciAdresa != null) {
                if (!dorucovaciAdresa.stavSpecified || dorucovaciAdresa.stav == StavType.OK) {
                    // The address code is copied only when AdresaCrSpecified is set; it is filled
                    // independently of typAdresy.
                    if (dorucovaciAdresa.AdresaCrSpecified) {
                        this.DorucovaciAdresaKod = dorucovaciAdresa.AdresaCr;
                    }

                    // typAdresy decides which property receives the same AdresaOstatni text.
                    // Without typAdresySpecified, or with a type not listed in the switch, all
                    // three text properties stay null.
                    if (dorucovaciAdresa.typAdresySpecified) {
                        switch (dorucovaciAdresa.typAdresy) {
                            // The Czech text-address type stores its text in
                            // DorucovaciAdresaDodavaciSchranka, not in DorucovaciAdresaText.
                            case Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaCrText: { this.DorucovaciAdresaDodavaciSchranka = dorucovaciAdresa.AdresaOstatni; break; }
                            case Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaSvet: { this.DorucovaciAdresaText = dorucovaciAdresa.AdresaOstatni; break; }
                            case Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaPostovniPrihradky: { this.DorucovaciAdresaPostovniPrihradka = dorucovaciAdresa.AdresaOstatni; break; }
                            // A reference to an intermediary shares DorucovaciAdresaText with the
                            // foreign-address case, so the two cannot be told apart from the text
                            // property alone.
                            case Syvafen.KZR.ISZR.TypDorucovaciAdresyType.adresaCrOdkazProstrednik: { this.DorucovaciAdresaText = dorucovaciAdresa.AdresaOstatni; break; }
                        }
                    }

                    if (dorucovaciAdresa.zmenaCasSpecified && this.DatumAktualizace < dorucovaciAdresa.zmenaCas) {
                        this.DatumAktualizace = dorucovaciAdresa.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.DorucovaciAdresa));
            }
        }

        /// <summary>
        /// Naplní adresu pobytu
        /// </summary>
        /// <param name="adresaPobytu">Stav adresy pobytu</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitAdresaPobytu(Syvafen.KZR.ISZR.Services.Interfaces.IAdresaPobytuStavType adresaPobytu, AutorizacniToken token, ref List<String> log) {

            // Only the residence code and the office-address flag are reset here;
            // DatumZmenyTrvalyPobyt is not cleared.
            this.TrvalyPobytKod = null;
            this.JeAdresaUradu = false;
            Boolean zalogovat = true;
            if (adresaPobytu != null) {
                if (!adresaPobytu.stavSpecified || adresaPobytu.stav == StavType.OK) {
                    this.TrvalyPobytKod = adresaPobytu.Value;
                    // The residence change date is overwritten only when zmenaCas is specified.
                    // Otherwise it keeps whatever value it already had, even from an earlier fill.
                    this.DatumZmenyTrvalyPobyt = adresaPobytu.zmenaCasSpecified ? adresaPobytu.zmenaCas : this.DatumZmenyTrvalyPobyt;
                    if (adresaPobytu.zmenaCasSpecified && this.DatumAktualizace < adresaPobytu.zmenaCas) {
                        this.DatumAktualizace = adresaPobytu.zmenaCas;
                    }
                    // The office-address flag is set only for an accepted item; for a null or
                    // rejected item it stays false.
                    this.JeAdresaUradu = adresaPobytu.adresaUradu;
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.AdresaPobytu));
            }
        }

        /// <summary>
        /// Naplní doklady
        /// </summary>
        /// <param name="seznamDoklad">Stav seznamu dokladů</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitDoklady(Syvafen.KZR.ISZR.Services.Interfaces.IDokladStavType[] seznamDoklad, AutorizacniToken token, ref List<String> log) {

            // The document list is emptied before refilling, so it ends with exactly the accepted
            // entries of this call.
            this.RobDokladSeznam.Clear();
            // Logged when the list is null or at least one entry is accepted; an empty or fully
            // rejected array writes no log entry.
            Boolean zalogovat = false;
            if (seznamDoklad != null) {
                foreach (Syvafen.KZR.ISZR.Services.Interfaces.IDokladStavType stavDoklad in seznamDoklad) {
                    if (!stavDoklad.stavSpecified || stavDoklad.stav == StavType.OK) {
                        zalogovat = true;
                        // Each document is created with this person passed to its constructor,
                        // then added to RobDokladSeznam.
                        RobDoklad doklad = new RobDoklad(this);
                        doklad.DruhDokladu = stavDoklad.Druh;
                        doklad.CisloDokladu = stavDoklad.Cislo;
                        this.RobDokladSeznam.Add(doklad);
                        if (stavDoklad.zmenaCasSpecified && this.DatumAktualizace < stavDoklad.zmenaCas) {
                            this.DatumAktualizace = stavDoklad.zmenaCas;
                        }
                    }
                }
            } else {
                // A null list is logged and leaves RobDokladSeznam empty.
                zalogovat = true;
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Doklad));
            }
        }

        /// <summary>
        /// Naplní doklady
        /// </summary>
        /// <param name="seznamDoklad">Stav seznamu dokladů</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitDoklady(Syvafen.KZR.ISZR.Services.Interfaces.IDokladStavType2[] seznamDoklad, AutorizacniToken token, ref List<String> log) {

            // Overload for the IDokladStavType2 items; it behaves like the overload above but also
            // copies the validity end date.
            this.RobDokladSeznam.Clear();
            Boolean zalogovat = false;
            if (seznamDoklad != null) {
                foreach (Syvafen.KZR.ISZR.Services.Interfaces.IDokladStavType2 stavDoklad in seznamDoklad) {
                    if (!stavDoklad.stavSpecified || stavDoklad.stav == StavType.OK) {
                        zalogovat = true;
                        RobDoklad doklad = new RobDoklad(this);
                        doklad.DruhDokladu = stavDoklad.Druh;
                        doklad.CisloDokladu = stavDoklad.Cislo;
                        // PlatnostDo is copied as given, with no specified-flag check.
                        doklad.PlatnostDo = stavDoklad.PlatnostDo;
                        this.RobDokladSeznam.Add(doklad);
                        if (stavDoklad.zmenaCasSpecified && this.DatumAktualizace < stavDoklad.zmenaCas) {
                            this.DatumAktualizace = stavDoklad.zmenaCas;
                        }
                    }
                }
            } else {
                zalogovat = true;
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Doklad));
            }
        }

        /// <summary>
        /// Naplní rodné příjmení
        /// </summary>
        /// <param name="rodnePrijmeni">Stav data rodného příjmení</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitRodnePrijmeni(Syvafen.KZR.ISZR.Services.Interfaces.IRodnePrijmeniStavType rodnePrijmeni, AutorizacniToken token, ref List<String> log) {
            // The birth surname is cleared first, so a null or rejected item leaves RodnePrijmeni
            // null.
            this.RodnePrijmeni = null;
            Boolean zalogovat = true;
            if (rodnePrijmeni != null) {
                if (!rodnePrijmeni.stavSpecified || rodnePrijmeni.stav == StavType.OK) {
                    this.RodnePrijmeni = rodnePrijmeni.Value;
                    if (rodnePrijmeni.zmenaCasSpecified && this.DatumAktualizace < rodnePrijmeni.zmenaCas) {
                        this.DatumAktualizace = rodnePrijmeni.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.RodnePrijmeni));
            }
        }

        /// <summary>
        /// Naplní pohlaví
        /// </summary>
        /// <param name="pohlaviStav">Stav data pohlaví</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitPohlavi(Syvafen.KZR.ISZR.Services.Interfaces.IPohlaviStavType pohlaviStav, AutorizacniToken token, ref List<String> log) {
            // Gender is stored as a one-letter code, or null when it is not known.
            this.Pohlavi = null;
            Boolean zalogovat = true;
            if (pohlaviStav != null) {
                if (!pohlaviStav.stavSpecified || pohlaviStav.stav == StavType.OK) {
                    // This inner test reads stav even when stavSpecified is false, so an item with
                    // an unspecified state yields a gender only if stav still equals OK. Either
                    // way, it is logged and can raise DatumAktualizace.
                    if (pohlaviStav.stav == StavType.OK) {
                        // muz maps to "M" and zena to "Z"; any other PohlaviType value leaves
                        // Pohlavi null.
                        if (pohlaviStav.Value == Syvafen.KZR.ISZR.PohlaviType.muz) {
                            this.Pohlavi = "M";
                        } else if (pohlaviStav.Value == Syvafen.KZR.ISZR.PohlaviType.zena ) {
                            this.Pohlavi = "Z";
                        } else {
                            this.Pohlavi = null;
                        }
                    } else {
                        this.Pohlavi = null;
                    }

                    if (pohlaviStav.zmenaCasSpecified && this.DatumAktualizace < pohlaviStav.zmenaCas) {
                        this.DatumAktualizace = pohlaviStav.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Pohlavi));
            }
        }

        /// <summary>
        /// Naplní email
        /// </summary>
        /// <param name="emailStav">Stav data emailu</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitEmail(Syvafen.KZR.ISZR.Services.Interfaces.IEmailStavType emailStav, AutorizacniToken token, ref List<String> log) {
            // The e-mail is cleared first, so a null or rejected item leaves Email null.
            this.Email = null;
            Boolean zalogovat = true;
            if (emailStav != null) {
                if (!emailStav.stavSpecified || emailStav.stav == StavType.OK) {
                    this.Email = emailStav.Value;
                    if (emailStav.zmenaCasSpecified && this.DatumAktualizace < emailStav.zmenaCas) {
                        this.DatumAktualizace = emailStav.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Email));
            }
        }

        /// <summary>
        /// Naplní telefon
        /// </summary>
        /// <param name="telefonStav">Stav data telefonu</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitTelefon(Syvafen.KZR.ISZR.Services.Interfaces.ITelefonStavType telefonStav, AutorizacniToken token, ref List<String> log) {
            // The phone is cleared first, so a null or rejected item leaves Telefon null.
            this.Telefon = null;
            Boolean zalogovat = true;
            if (telefonStav != null) {
                if (!telefonStav.stavSpecified || telefonStav.stav == StavType.OK) {
                    this.Telefon = telefonStav.Value;
                    if (telefonStav.zmenaCasSpecified && this.DatumAktualizace < telefonStav.zmenaCas) {
                        this.DatumAktualizace = telefonStav.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Telefon));
            }
        }

        /// <summary>
        /// Naplní rodinný stav partnerství
        /// </summary>
        /// <param name="rodinnyStavPartnerstviStav">Stav rodinného stavu partnerství</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitRodinnyStavPartnerstvi(Syvafen.KZR.ISZR.Services.Interfaces.IRodinnyStavPartnerstviStavType rodinnyStavPartnerstviStav, AutorizacniToken token, ref List<String> log) {
            // The partnership status is cleared first; when set, it holds the ToString text of the
            // received value.
            this.RodinnyStavPartnerstvi = null;
            Boolean zalogovat = true;
            if (rodinnyStavPartnerstviStav!=null) {
                if (!rodinnyStavPartnerstviStav.stavSpecified || rodinnyStavPartnerstviStav.stav == StavType.OK) {
                    // As with gender, an item that passed only because stavSpecified is false gets
                    // a value only if stav equals OK. Otherwise the status stays null, but the
                    // item is still logged.
                    if (rodinnyStavPartnerstviStav.stav == StavType.OK) {
                        this.RodinnyStavPartnerstvi = rodinnyStavPartnerstviStav.Value.ToString();
                    } else {
                        this.RodinnyStavPartnerstvi = null;
                    }

                    if (rodinnyStavPartnerstviStav.zmenaCasSpecified && this.DatumAktualizace < rodinnyStavPartnerstviStav.zmenaCas) {
                        this.DatumAktualizace = rodinnyStavPartnerstviStav.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.RodinnyStavPartnerstvi));
            }
        }

        /// <summary>
        /// Naplní omezení svéprávnosti
        /// </summary>
        /// <param name="omezeniSvepravnostiStav">Stav omezení svéprávnosti</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitOmezeniSvepravnosti(Syvafen.KZR.ISZR.Services.Interfaces.IOmezeniSvepravnostiStavType omezeniSvepravnostiStav, AutorizacniToken token, ref List<String> log) {
            // Legal-capacity restriction is reduced to "A" or "N" where possible, or null.
            this.OmezeniSvepravnosti = null;
            Boolean zalogovat = true;
            if (omezeniSvepravnostiStav != null) {
                if (!omezeniSvepravnostiStav.stavSpecified || omezeniSvepravnostiStav.stav == StavType.OK) {
                    // The value's ToString text is stored first, so an OmezeniSvepravnostiType
                    // other than ano or ne keeps that text when the state is OK.
                    this.OmezeniSvepravnosti = omezeniSvepravnostiStav.Value.ToString();
                    // With stav OK, ano becomes "A" and ne becomes "N". An item accepted only
                    // through an unspecified state falls to the else branch, which nulls the
                    // property again unless stav happens to equal OK.
                    if (omezeniSvepravnostiStav.stav == StavType.OK) {
                        if (omezeniSvepravnostiStav.Value == Syvafen.KZR.ISZR.OmezeniSvepravnostiType.ano) {
                            this.OmezeniSvepravnosti = "A";
                        } else if (omezeniSvepravnostiStav.Value == Syvafen.KZR.ISZR.OmezeniSvepravnostiType.ne) {
                            this.OmezeniSvepravnosti = "N";
                        }
                    } else {
                        this.OmezeniSvepravnosti = null;
                    }

                    if (omezeniSvepravnostiStav.zmenaCasSpecified && this.DatumAktualizace < omezeniSvepravnostiStav.zmenaCas) {
                        this.DatumAktualizace = omezeniSvepravnostiStav.zmenaCas;
                    }
                } else {
                    zalogovat = false;
                }
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.OmezeniSvepravnosti));
            }
        }

        /// <summary>
        /// Naplní certifikaty
        /// </summary>
        /// <param name="seznamCertifikat">Stav seznamu certifikátů</param>
        /// <param name="token">Autorizační token</param>
        /// <param name="log">Log</param>
        private void naplnitCertifikaty(Syvafen.KZR.ISZR.Services.Interfaces.ICertifikatStavType[] seznamCertifikat, AutorizacniToken token, ref List<String> log) {

            // The certificate list is emptied before refilling, so it holds only this call's
            // accepted entries.
            this.RobCertifikatSeznam.Clear();
            Boolean zalogovat = false;
            if (seznamCertifikat != null) {
                foreach (Syvafen.KZR.ISZR.Services.Interfaces.ICertifikatStavType stavCertifikat in seznamCertifikat) {
                    if (!stavCertifikat.stavSpecified || stavCertifikat.stav == StavType.OK) {
                        zalogovat = true;
                        // Each certificate is created with this person passed to its constructor.
                        // The serial number, issuer, validity end and revocation date are copied
                        // without any specified-flag checks.
                        RobCertifikat certifikat = new RobCertifikat(this);
                        certifikat.SerioveCislo = stavCertifikat.SerioveCislo;
                        certifikat.Vydavatel = stavCertifikat.Vydavatel;
                        certifikat.PlatnostDo = stavCertifikat.PlatnostDo;
                        certifikat.OdvolanoOd = stavCertifikat.OdvolanoOd;
                        this.RobCertifikatSeznam.Add(certifikat);
                        if (stavCertifikat.zmenaCasSpecified && this.DatumAktualizace < stavCertifikat.zmenaCas) {
                            this.DatumAktualizace = stavCertifikat.zmenaCas;
                        }
                    }
                }
            } else {
                // A null list is logged and leaves RobCertifikatSeznam empty; an empty or fully
                // rejected array is not logged.
                zalogovat = true;
            }
            if (zalogovat) {
                log.Add(token.CeskyNazevPolozky(enOpravneniROB.Certifikat));
            }
        }
    }
}
