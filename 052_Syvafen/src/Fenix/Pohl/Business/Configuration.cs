using System;
using System.Collections.Generic;
using System.Globalization;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Properties;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Com.UniServer;

namespace Syvafen.Fenix.Pohl.Business
{
    [Microsoft.VisualBasic.ComClass("32EE3F37-705F-4E2F-BB17-E1056D37CA43", "223AEFFD-06E3-42D6-A3D9-50BAE85D9868", "66356626-84BC-408A-99F8-8C22B3DA9A4E")]
    [
        ComDefaultInterface(typeof(IConfiguration))
    ]
    public class Configuration : IConfiguration
    {
        /// <summary>
        /// Value written into the ico column of every query; it stays 0 until Nacist sets it, so
        /// general-parameter calls made before Nacist query with ico 0.
        /// </summary>
        public decimal Ic { get; private set; }
        private readonly CDbServer _dbServer;

        /// <summary>
        /// Each field pairs a default value with the nazev_par key it is stored under. All of them
        /// are null until Nacist creates them, so reading a property or calling Ulozit before
        /// Nacist throws NullReferenceException.
        /// </summary>
        private OldNewValue<int> _pohledavkaTextPovinnost;
        private OldNewValue<int> _ocPlatbaTextPovinnost;
        private OldNewValue<string> _zaokrouhlenyKoeficDPH;
        private OldNewValue<int> _DPHZaokrouhliNa;
        private OldNewValue<string> _opravnePol_DO2012;
        private OldNewValue<int> _prepisovaniVs;
        private OldNewValue<int> _nezobrazKsNaSlozenku;
        private OldNewValue<string> _vymahaniSabl11;
        private OldNewValue<short> _pocetLetProVytvareniPrazdneKarty;
        private OldNewValue<bool> _umorovatNesparavanaUpusteniOdNejnovejsichPredpisu;
        private OldNewValue<bool> _generovatOpBezVazbyNaUca;
        private OldNewValue<bool> _generovatVratkuPodleBeznychPredpisu;
        private OldNewValue<bool> _showOnlyCurrentYearAtStavPohledavky;
        /// <summary>
        /// Cache of parameters requested by name, keyed by nazev_par; an entry is added on the
        /// first get or set of that name and is saved by Ulozit.
        /// </summary>
        private IDictionary<string, OldNewValue<Object>> _generalParameters;

        public bool PohledavkaTextPovinnost
        {
            // Both 1 and -1 read as true; 0, 2 or any other stored number reads as false, while
            // the setter only ever writes 1 or 0.
            get { return Math.Abs(_pohledavkaTextPovinnost.Value) == 1; }
            set { _pohledavkaTextPovinnost.Value = value ? 1 : 0; }
        }

        public bool OcPlatbaTextPovinnost
        {
            get { return Math.Abs(_ocPlatbaTextPovinnost.Value) == 1; }
            set { _ocPlatbaTextPovinnost.Value = value ? 1 : 0; }
        }

        public bool ZaokrouhlenyKoeficDPH
        {
            // Only the exact, case-sensitive string ANO reads as true; NE, ano or an empty value
            // read as false.
            get { return _zaokrouhlenyKoeficDPH.Value.Equals("ANO"); }
            set { _zaokrouhlenyKoeficDPH.Value = value ? "ANO" : "NE"; }
        }

        public int DPHZaokrouhliNa
        {
            get { return _DPHZaokrouhliNa.Value; }
            set { _DPHZaokrouhliNa.Value = value; }
        }

        public bool OpravnePol_DO2012
        {
            get { return _opravnePol_DO2012.Value.Equals("ANO"); }
            set { _opravnePol_DO2012.Value = value ? "ANO" : "NE"; }
        }

        public bool PrepisovaniVs
        {
            get { return Math.Abs(_prepisovaniVs.Value) == 1; }
            set { _prepisovaniVs.Value = value ? 1 : 0; }
        }

        public bool NezobrazKsNaSlozenku
        {
            get { return Math.Abs(_nezobrazKsNaSlozenku.Value) == 1; }
            set { _nezobrazKsNaSlozenku.Value = value ? 1 : 0; }
        }

        public short PocetLetProVytvareniPrazdneKarty
        {
            get { return _pocetLetProVytvareniPrazdneKarty.Value; }
            set { _pocetLetProVytvareniPrazdneKarty.Value = value; }
        }

        public bool UmorovatNesparavanaUpusteniOdNejnovejsichPredpisu
        {
            get { return _umorovatNesparavanaUpusteniOdNejnovejsichPredpisu.Value; }
            set { _umorovatNesparavanaUpusteniOdNejnovejsichPredpisu.Value = value; }
        }

        public bool GenerovatOpBezVazbyNaUca
        {
            get { return _generovatOpBezVazbyNaUca.Value; }
            set { _generovatOpBezVazbyNaUca.Value = value; }
        }

        public bool GenerovatVratkuPodleBeznychPredpisu
        {
            get { return _generovatVratkuPodleBeznychPredpisu.Value; }
            set { _generovatVratkuPodleBeznychPredpisu.Value = value; }
        }

        public bool ShowOnlyCurrentYearAtStavPohledavky
        {
            get { return _showOnlyCurrentYearAtStavPohledavky.Value; }
            set { _showOnlyCurrentYearAtStavPohledavky.Value = value; }
        }

        public string VymahaniSabl11
        {
            get { return _vymahaniSabl11.Value; }
            set { _vymahaniSabl11.Value = value; }
        }

        public void Nacist(decimal ic)
        {
            // Ic must be set before any _loadParam call, because the load query filters on it.
            Ic = ic;

            // Each field is recreated with its default, so a parameter without a row keeps the
            // default (for example 0 here, or 3 for the year count below) and counts as unchanged
            // after the load. Calling Nacist again re-reads these fields but leaves
            // _generalParameters as it was.
            _pohledavkaTextPovinnost = new OldNewValue<int>(0, "POH_pohledavka_text_povinnost");
            _loadParam(_pohledavkaTextPovinnost);
            _ocPlatbaTextPovinnost = new OldNewValue<int>(0, "POH_oc_platba_text_povinnost");
            _loadParam(_ocPlatbaTextPovinnost);
            _zaokrouhlenyKoeficDPH = new OldNewValue<string>("ANO", "POH_ZAOKROUHLENY_KOEFIC_DPH");
            _loadParam(_zaokrouhlenyKoeficDPH);
            _DPHZaokrouhliNa = new OldNewValue<int>(0, "POH_DPH_ZAOKROUHLI_NA");
            _loadParam(_DPHZaokrouhliNa);
            _opravnePol_DO2012 = new OldNewValue<string>("ANO", "POH_OPRAVNEPOL_DO2012");
            _loadParam(_opravnePol_DO2012);
            _prepisovaniVs = new OldNewValue<int>(0, "POH_prepisovani_VS");
            _loadParam(_prepisovaniVs);
            _nezobrazKsNaSlozenku = new OldNewValue<int>(0, "POH_NezobrazKsNaSlozenku");
            _loadParam(_nezobrazKsNaSlozenku);
            _vymahaniSabl11 = new OldNewValue<string>(string.Empty, "Poh_Vymahani_Sabl11");
            _loadParam(_vymahaniSabl11);
            _pocetLetProVytvareniPrazdneKarty = new OldNewValue<short>(3, "Poh_PocetLetProPrazdnouKartu");
            _loadParam(_pocetLetProVytvareniPrazdneKarty);
            _umorovatNesparavanaUpusteniOdNejnovejsichPredpisu = new OldNewValue<bool>(false, "Poh_UmorUpustOdNejnovPredp");
            _loadParam(_umorovatNesparavanaUpusteniOdNejnovejsichPredpisu);
            _generovatOpBezVazbyNaUca = new OldNewValue<bool>(false, "Poh_GenerovatOpBezVazbyNaUca");
            _loadParam(_generovatOpBezVazbyNaUca);
            _generovatVratkuPodleBeznychPredpisu = new OldNewValue<bool>(false, "Poh_GenVratkuDlePredpisu");
            _loadParam(_generovatVratkuPodleBeznychPredpisu);
            _showOnlyCurrentYearAtStavPohledavky = new OldNewValue<bool>(false, "Poh_ShowOnlyCurrYear");
            _loadParam(_showOnlyCurrentYearAtStavPohledavky);
        }

        public void Ulozit()
        {
            // Each call returns early unless its value changed since load or the last save, so
            // calling Ulozit twice writes nothing the second time.
            _saveParam(_pohledavkaTextPovinnost);
            _saveParam(_ocPlatbaTextPovinnost);
            _saveParam(_zaokrouhlenyKoeficDPH);
            _saveParam(_DPHZaokrouhliNa);
            _saveParam(_opravnePol_DO2012);
            _saveParam(_prepisovaniVs);
            _saveParam(_nezobrazKsNaSlozenku);
            _saveParam(_vymahaniSabl11);
            _saveParam(_pocetLetProVytvareniPrazdneKarty);
            _saveParam(_umorovatNesparavanaUpusteniOdNejnovejsichPredpisu);
            _saveParam(_generovatOpBezVazbyNaUca);
            _saveParam(_generovatVratkuPodleBeznychPredpisu);
            _saveParam(_showOnlyCurrentYearAtStavPohledavky);
            // General parameters are saved last; only names requested through the get/set methods
            // are in the cache, so nothing else is written.
            _saveGeneralParameters();
        }

        private object _getGeneralParameter(string paramName, object defaultValue)
        {
            // A cached entry wins, so defaultValue counts only on the first request for a name:
            // GetGeneralParameterInt("X", 5) followed by GetGeneralParameterInt("X", 7) with no
            // stored row returns 5 both times.
            if (_generalParameters.ContainsKey(paramName))
                return _generalParameters[paramName].Value;

            var oldNewValue = new OldNewValue<object>(defaultValue, paramName);
            _loadParam(oldNewValue);
            _generalParameters.Add(paramName, oldNewValue);
            return oldNewValue.Value;
        }

        private void _setGeneralParameter(string paramName, object paramValue)
        {
            if (!_generalParameters.ContainsKey(paramName))
            {
                // Loading before assigning makes the stored value the baseline, so setting a
                // parameter to the value it already holds in the database can be recognised as
                // unchanged; an empty string serves as the baseline when no row exists.
                var oldNewValue = new OldNewValue<object>(string.Empty, paramName);
                _loadParam(oldNewValue);
                _generalParameters.Add(paramName, oldNewValue);
            }
            _generalParameters[paramName].Value = paramValue;
        }

        private void _saveGeneralParameters()
        {
            foreach (var oldNewValue in _generalParameters)
            {
                // Each dictionary entry's Value is the OldNewValue itself, handed to the same save
                // routine as the fixed fields.
                _saveParam(oldNewValue.Value);
            }
        }

        public string GetGeneralParameterString(string paramName, string defaultValue)
        {
            return (string)_getGeneralParameter(paramName, defaultValue);
        }

        public void SetGeneralParameterString(string paramName, string value)
        {
            _setGeneralParameter(paramName, value);
        }

        public bool GetGeneralParameterBoolean(string paramName, bool defaultValue)
        {
            // The cached object is either the boxed default or the value read from the row, so
            // both go through ToString and Parse: a bool default false gives "False", and a stored
            // row written by Convert.ToString(true) reads back as "True". Text that Parse does not
            // accept throws FormatException.
            return bool.Parse(_getGeneralParameter(paramName, defaultValue).ToString());
        }

        public void SetGeneralParameterBoolean(string paramName, bool value)
        {
            _setGeneralParameter(paramName, value);
        }

        public decimal GetGeneralParameterDecimal(string paramName, decimal defaultValue)
        {
            return decimal.Parse(_getGeneralParameter(paramName, defaultValue).ToString());
        }

        public void SetGeneralParameterDecimal(string paramName, decimal value)
        {
            _setGeneralParameter(paramName, value);
        }

        public int GetGeneralParameterInt(string paramName, int defaultValue)
        {
            // A stored "1" parses to 1; a non-numeric stored text throws FormatException rather
            // than falling back to defaultValue.
            return int.Parse(_getGeneralParameter(paramName, defaultValue).ToString());
        }

        public void SetGeneralParameterInt(string paramName, int value)
        {
            _setGeneralParameter(paramName, value);
        }

        private const string _cnstNepouzivateCiselnikRocnichPoplatkuConfigName = "NepouzivatCisRocPoplatku";

        public bool NepouzivatCiselnikRocnichPoplatkuGet(int typPohledavky)
        {
            // The claim type is appended to the fixed prefix: type 5 gives
            // NepouzivatCisRocPoplatku5, 25 characters. The prefix has 24 characters, so a type
            // with seven or more digits, or six digits plus a minus sign, exceeds the 30-character
            // limit and makes Ulozit throw.
            string paramName = $"{_cnstNepouzivateCiselnikRocnichPoplatkuConfigName}{typPohledavky}";

            return GetGeneralParameterInt(paramName, 0) != 0;
        }

        public void NepouzivatCiselnikRocnichPoplatkuSet(int typPohledavky, bool newValue)
        {
            string paramName = $"{_cnstNepouzivateCiselnikRocnichPoplatkuConfigName}{typPohledavky}";

            // Stored as 1 or 0; the getter treats any nonzero stored integer as true.
            SetGeneralParameterInt(paramName, (newValue ? 1 : 0));
        }

        private static string _sqlText(object value)
        {
            // Single quotes are doubled so the value fits inside a quoted SQL literal, e.g.
            // O'Brien becomes O''Brien; a null value becomes an empty string through
            // Convert.ToString.
            return Convert.ToString(value).Replace("'", "''");
        }

        private void _loadParam<T>(OldNewValue<T> oldNewValue)
        {
            // Matches rows whose year range covers 0, which includes every row this class inserts
            // (rok_od 0, rok_do 9999).
            var sql = $"SELECT hodnota_par FROM uc_param_ico WHERE ico = {DbConvert.DecimalToDB(Ic)} AND rok_od <= 0 AND rok_do >= 0 AND nazev_par='{_sqlText(oldNewValue.ParamName)}'";

            using (var reader = _dbServer.ProvestSqlDotaz(sql))
            {
                // Only the first row is read; if several rows match, the rest are ignored and the
                // default is replaced by the first one's value.
                if (reader.Read())
                {
                    // The invariant culture keeps number parsing independent of the machine
                    // locale, e.g. "3" becomes short 3; a bool parameter needs stored text such as
                    // "True", which is what Convert.ToString of a bool writes.
                    oldNewValue.Value = (T)Convert.ChangeType(reader[0], typeof(T), CultureInfo.InvariantCulture);
                }
                // Commits whether or not a row was found, so both the loaded value and an
                // untouched default become the baseline that ValueHasChanged compares against.
                oldNewValue.CommitChanges();
            }

        }

        private void _saveParam<T>(OldNewValue<T> oldNewValue)
        {
            // The length check comes before the change check, so an over-long name throws on every
            // save even when its value is unchanged.
            if (oldNewValue.ParamName.Length > 30)
                throw new ArgumentException($"Název parametru {oldNewValue.ParamName} nesmí být delší než 30 znaků");

            if (!oldNewValue.ValueHasChanged())
                return;

            var sql = $"SELECT id_par FROM uc_param_ico WHERE ico = {Ic} AND rok_od <= 0 AND rok_do >= 0 AND nazev_par='{_sqlText(oldNewValue.ParamName)}'";
            var id_par = _dbServer.GetScalar(sql);

            // A positive id updates the existing row in place; any other result inserts a new row
            // under an id from GetNextId.
            if (id_par>0)
            {
                sql = $"Update uc_param_ico Set hodnota_par = '{_sqlText(oldNewValue.Value)}' Where id_par = {id_par}";
                _dbServer.ProvestSqlPrikaz(sql);

            }
            else
            {
                id_par = _dbServer.GetNextId("uc_param_ico", "id_par");
                // The 0 to 9999 range makes the new row match the load query's rok_od <= 0 AND
                // rok_do >= 0 filter.
                sql = $"Insert Into uc_param_ico (id_par, ico, rok_od, rok_do, nazev_par, hodnota_par) Values({id_par}, {Ic}, 0, 9999, '{_sqlText(oldNewValue.ParamName)}','{_sqlText(oldNewValue.Value)}')";
                _dbServer.ProvestSqlPrikaz(sql);
            }
            // Committing after the write makes the saved value the new baseline, so a repeated
            // Ulozit skips this parameter.
            oldNewValue.CommitChanges();
        }

        public Configuration()
        {
            // Only the database handle and the general-parameter cache are created here; the fixed
            // settings stay null until Nacist.
            _dbServer = CUniServer.DbServer();
            _generalParameters = new Dictionary<string, OldNewValue<object>>();
        }
    }
}
