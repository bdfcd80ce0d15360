/*
 * Holds one row of the idm_ovm table in memory and records later edits to it as audit entries.
 * Both data-taking constructors fill the object through FillObject. The setters that FillObject
 * goes through log nothing until it sets _prvotniNaplneni at its end, so loading is silent. After
 * that, each change of name, code, validity date or reason queues an AuditLog with the old and new
 * value, and GetPendingAuditChanges hands that queue out. Other methods query related AIS, agendas
 * and employee access by IdOVM, and GetMaticeOpravneniForCsv builds a semicolon-separated
 * permission matrix from the database.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Text;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.IDM.Data;
using Syvafen.IDM.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Trida reprezentujici zaznam z tabulky IDM_OVM
    /// </summary>
    public class OVM
    {
        public delegate void NotifyDelegate(int Poradi, int Celkem);
        /// <summary>
        /// Subscribers receive a position and a total; raiseAgendaZpracovanaEvent passes them on
        /// and does nothing when no handler is attached.
        /// </summary>
        public event NotifyDelegate Notify;

        /// <summary>
        /// Starts at Defaults.DefaultInt, which Exists reports as false and which makes
        /// GetOvmActiveAisList and GetOvmAllAisList return null.
        /// </summary>
        internal int IdOvm = Defaults.DefaultInt;

        public int IdOVM
        {
            get { return IdOvm; }
            set { IdOvm = value; }
        }
        string _nazevOvm;

        public string NazevOVM
        {
            get { return _nazevOvm; }
            set
            {
                // Assigning the current value returns here, so it never produces an audit entry.
                if (_nazevOvm == value)
                    return;

                // A change is queued only once FillObject has completed; the entry carries the old
                // name and the new one.
                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailOvmNazev, _nazevOvm, value));
                }

                _nazevOvm = value;
            }
        }
        string _kodOvm;
        public string KodOVM
        {
            get { return _kodOvm; }
            set
            {
                if (_kodOvm == value)
                    return;

                if (_prvotniNaplneni)
                {
                    _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailOvmKod, _kodOvm, value));
                }

                _kodOvm = value;
            }
        }
        DateTime? _platnostOd;
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                // A null value is replaced by the database server's current date, so PlatnostOd is
                // never null after assignment, and FillObject turns an empty platnost_od column
                // into the server date.
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);

                DateTime? v = value;
                if (v.HasValue == false)
                    v = dc.getServerDate();

                if (_platnostOd != v)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), v.ToString()));
                    }

                    _platnostOd = v;
                }
            }
        }
        DateTime? _platnostDo;
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                DateTime? v = value;
                // A null end date becomes Defaults.DefaultDatetime, so on any object filled by
                // FillObject PlatnostDo is not null and JeAktualnePlatny has an end to compare
                // against.
                if (v.HasValue == false)
                    v = Defaults.DefaultDatetime;

                if (_platnostDo != v)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), v.ToString()));
                    }


                    _platnostDo = v;
                }
            }
        }

        string _duvodOd;
        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                // Strings are compared by value, so a change from null to an empty string counts
                // as a change and is audited once filling is done.
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailDuvodOd, _duvodOd, value));
                    }


                    _duvodOd = value;
                }
            }
        }
        string _duvodDo;
        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(IdOvm, enTrida.tOVM, Resources.DetailDuvodDo, _duvodDo, value));
                    }

                    _duvodDo = value;
                }
            }
        }

        public bool JeAktualnePlatny
        {
            get
            {
                // Compares against the database server's clock, not the local one. Lifted
                // comparisons on DateTime? are false when either side is null, so an unfilled
                // object reports false; with PlatnostOd 1 January, PlatnostDo 31 December and a
                // server date of 15 June it returns true.
                var now = DataConnector.GetInstance(enUloziste.tUlozisteKORADM).getServerDate();
                if (PlatnostOd <= now && PlatnostDo >= now)
                    return true;
                return false;
            }
        }

        /// <summary>
        /// Loads the row through OvmData.FindById and throws DataException naming the id when no
        /// row comes back, so construction succeeds only for a found row.
        /// </summary>
        public OVM(int ovmId)
        {
            OvmData ovmData = new OvmData();
            DataRow dataRow = ovmData.FindById(ovmId);

            if (dataRow == null)
            {
                throw new DataException("Nepodařilo se v tabulce idm_ovm najít požadovaný " +
                                        "objekt s parametrem id_ovm=" + ovmId);
            }

            FillObject(dataRow);
        }

        /// <summary>
        /// The row must contain every column FillObject reads: id_ovm, kod, nazev, platnost_od,
        /// platnost_do, duvod_od and duvod_do.
        /// </summary>
        public OVM(DataRow dataRow)
        {
            FillObject(dataRow);
        }

        /// <summary>
        /// Values go through the property setters so the null rules for the dates apply, and
        /// _prvotniNaplneni is set last; calling this again on a filled object therefore queues an
        /// audit entry for every value that differs from the new row.
        /// </summary>
        public void FillObject(DataRow dataRow)
        {
            IdOvm = Convert.ToInt32(dataRow["id_ovm"]);
            KodOVM = DAKonverze.ToString(dataRow["kod"]);
            NazevOVM = DAKonverze.ToString(dataRow["nazev"]);
            PlatnostOd = DAKonverze.ToDateTime(dataRow["platnost_od"]);
            PlatnostDo = DAKonverze.ToDateTime(dataRow["platnost_do"]);
            DuvodOd = DAKonverze.ToString(dataRow["duvod_od"]);
            DuvodDo = DAKonverze.ToString(dataRow["duvod_do"]);

            _prvotniNaplneni = true;
        }

        // pomocne flagy
        private bool _prvotniNaplneni = false;
        /// <summary>
        /// Pending audit entries; nothing in this class writes or clears them, callers take the
        /// list itself from GetPendingAuditChanges.
        /// </summary>
        private readonly List<AuditLog> _auditChanges = new List<AuditLog>();

        internal List<AuditLog> GetPendingAuditChanges()
        {
            // Returns the live list, not a copy, so clearing or adding to it changes the object's
            // own queue.
            return _auditChanges;
        }

        public bool Exists()
        {
            return !(IdOvm == Defaults.DefaultInt);
        }

        public OVM() { }

        public List<Ais> GetOvmActiveAisList()
        {
            AisData aisData = new AisData();
            // An object that was never filled has no id to query by, so null is returned rather
            // than an empty list.
            if (IdOVM == Defaults.DefaultInt)
                return null;

            return aisData.FindListActiveAis(IdOVM);
        }

        public List<Ais> GetOvmAllAisList()
        {
            AisData aisData = new AisData();
            if (IdOVM == Defaults.DefaultInt)
                return null;

            return aisData.FindListAllAis(IdOVM);
        }

        public List<Agenda> GetAllAgendaList()
        {
            AgendaData agendaData = new AgendaData();
            // Unlike the AIS lists there is no id check here; the default id is passed straight to
            // AgendaData.
            return agendaData.GetAllAgendaListByOvm(IdOVM);
        }

        public bool ContainsActiveEmployee(int idEmployee)
        {
            ZamestnanecData zaData = new ZamestnanecData();
            // Access is decided by ZamestnanecData for this object's IdOVM.
            return zaData.GetEmployeeAccessToOvm(idEmployee, IdOVM);
        }

        private void raiseAgendaZpracovanaEvent(int Poradi, int Celkem)
        {
            if (Notify != null)
                Notify(Poradi, Celkem);
        }

        public string GetMaticeOpravneniForCsv()
        {
            StringBuilder stringBuilder = new StringBuilder();

            // Header row; each data row below has the same five columns in this order.
            stringBuilder.AppendLine("OVM;Agenda;Cinnostni role;Registr;Vycet udaju");

            try
            {
                DataConnector dataConnector = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                OleDbCommand cmd = dataConnector.GetNewCommand();

                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@kodCinnost", OleDbType.VarChar)).Value = IdOvm;
                // Selects agenda roles of permissions for this OVM whose end date is today or
                // later or equals the 12/31/9999 literal, limited to registr 1 or 2, and orders
                // them so rows of one agenda and activity stay together.
                cmd.CommandText =
                    "select " +
                        "ag.kod_agenda kod_agenda, " +
                        "cin.kod kod_cinnosti, " +
                        "a.registr , " +
                        "a.vycet_atributu_r vycet_atributu " +
                    "from " +
                        "idm_agendova_role a " +
                            "join idm_opravneni opr on a.id_opravneni = opr.id_opravneni " +
                            "join idm_cinnost cin on a.id_cinnost = cin.id_cinnost " +
                            "join idm_agenda ag on cin.id_agenda = ag.id_agenda " +
                    "where " +
                        "(opr.platnost_do >= getdate() or opr.platnost_do = convert(datetime, '12/31/9999', 101)) " +
                            "and (a.registr = 1 or a.registr = 2) " +
                            "and opr.id_ovm = ? " +
                    "order by " +
                        "kod_agenda, kod_cinnosti, registr";

                foreach (DataRow dataRow in dataConnector.GetData(cmd).Rows)
                {
                    List<string> stringList = new List<string>();

                    stringList.Add(KodOVM);
                    stringList.Add(dataRow["kod_agenda"] as string);
                    stringList.Add(dataRow["kod_cinnosti"] as string);

                    string vycet = string.Empty;
                    // vycet_atributu holds a bit mask that is read through the flag enum of the
                    // chosen register.
                    int vycetAtributu = Convert.ToInt32(dataRow["vycet_atributu"]);

                    // Registr 1 is labelled ROB and read through enOpravneniROB; any other value,
                    // which the query limits to 2, is labelled ROS and read through
                    // enOpravneniROS.
                    if (Convert.ToInt32(dataRow["registr"]) == 1)
                    {
                        stringList.Add("ROB");

                        enOpravneniROB enOpravneniROB = (enOpravneniROB)vycetAtributu;
                        // Every enum member whose bits are all present in the mask is named, each
                        // followed by a space; for a mask of 5 that means members valued 1, 4 and
                        // 5 where they exist, and HasFlag makes a zero-valued member match every
                        // mask.
                        foreach (enOpravneniROB item in Enum.GetValues(typeof(enOpravneniROB)))
                        {
                            if (enOpravneniROB.HasFlag(item))
                            {
                                vycet += item + " ";
                            }
                        }
                    }
                    else
                    {
                        stringList.Add("ROS");

                        enOpravneniROS enOpravneniROS = (enOpravneniROS)vycetAtributu;
                        foreach (enOpravneniROS item in Enum.GetValues(typeof(enOpravneniROS)))
                        {
                            if (enOpravneniROS.HasFlag(item))
                            {
                                vycet += item + " ";
                            }
                        }
                    }

                    stringList.Add(vycet);

                    stringBuilder.AppendLine(string.Join(";", stringList));

                    stringList.Clear();
                }
            }
            catch (Exception ex)
            {
                // Any failure from the connector, the query or the conversions is wrapped in one
                // DataException with the original as inner exception.
                throw new DataException("Chyba při generování tabulky matice oprávnění.", ex);
            }

            return stringBuilder.ToString();
        }

        public override string ToString()
        {
            // Shows the object by its name, which is null when no name was ever set.
            return this.NazevOVM;
        }

    }
}
