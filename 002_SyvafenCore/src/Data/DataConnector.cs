/*
 * Gives callers one object per data store through which they create OLE DB commands, run them and
 * manage a transaction. GetInstance keeps one lazily created connector per SQLConfig.enUloziste
 * value in static fields. The private constructor loads that store's SQLConfig and, when server,
 * database, login and password are all present, runs the store's embedded update scripts through
 * ScriptExecutor. The Database is built on first access from the config, as SQL Server or Oracle
 * connection-string parts. CloseDatabase disposes it, so the next access builds a fresh one.
 * Commands from GetNewCommand join the transaction opened by BeginTrans until CommitTrans or
 * RollbackTrans clears it.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Diagnostics;

using Syvafen.Core.Data;
using Syvafen.Core.Data.Scripting;
using Syvafen.Data;
namespace Syvafen.Core.Data {
    public class DataConnector {

        
        /// <summary>
        /// One cached connector per store. GetInstance fills these fields and SetInstance lets
        /// derived classes replace them.
        /// </summary>
        private static DataConnector _DataConnectorIDM;
        private static DataConnector _DataConnectorRUIAN;
        private static DataConnector _DataConnectorROB;
        private static DataConnector _DataConnectorROS;
        private static DataConnector _DataConnectorFENIX;
        private static DataConnector _DataConnectorFENIXII;

        /// <summary>
        /// Non-null exactly while a transaction begun by BeginTrans is open; IsTransactionStarted
        /// and GetNewCommand read it.
        /// </summary>
        private TransactionRequirement _Transaction;
        private ISQLConfig _SQLConfig;

        private Database database;
        
        public Database Database {
            get {
                // The Database is built on demand. With no config set, as after the parameterless
                // constructor, building it throws a NullReferenceException.
                if (database == null) {
                    database = buildDatabaseFromConfig(_SQLConfig);
                }
                return database;
            }
        }

    
		/// <summary>
		/// Informace zdali aktuálně probíhá transakce
		/// </summary>
		/// <returns></returns>
		public bool IsTransactionStarted {
            get {
				return _Transaction != null;
            }
        }

		/// <summary>
		/// Connection objekt, které se pomocí metod vyse ovládá pripojenost k databazi
		/// </summary>
		private System.Data.OleDb.OleDbConnection Connect {
			get {
				return this.Database.Connection;
			}
		}

        // čtení
        /// <summary>
        /// Informace o stavu připojení. true/false
        /// </summary>
        public bool IsConnected {
            get {
                // This returns whether Database.Connection holds an object, building the Database
                // if needed. It does not look at whether the connection is open.
                return Connect != null;
            }
        }
        #region Public Methods

        // běžné přístupy k datům
        #region NONQUERY


        /// <summary>
        /// Uzavři spojení s databází
        /// </summary>
        public void CloseDatabase() {
            // After this, the next Database access builds a new one from the same config, so the
            // connector stays usable. _Transaction is left as it was.
            if (database != null) {
                database.Dispose();
            }
            database = null;
        }

        /// <summary>
        /// Vytvoří u již vytvořeného spojení nový OleDbCommand objekt
        /// </summary>
        /// <returns>Vrací OleDbCommand objekt</returns>
        public OleDbCommand GetNewCommand() {
            OleDbCommand cmd = Database.CreateCommand();

            // Only commands created while a transaction is open are enlisted; commands made
            // earlier are not attached later.
            if (this.IsTransactionStarted) {
                cmd.Transaction = this.Database.Transaction.CurrentTransaction;
            }
            return cmd;
        }

        /// <summary>
        /// Provede daný příkaz jako SQL příkaz
        /// </summary>
        /// <param name="cmd">Je akceptován konkrétní OleDbCommand nastaveným CommandText. Nastavuje se pomocí metody GetNewCommand</param>
        /// <returns>Vrací int hodnotu</returns>
        public int ExecuteNonQuery(OleDbCommand cmd) {
            try {
                return Database.ExecuteNonQuery(cmd);
            } catch (Exception err) {
                // The failure is logged together with the command text under the name
                // DataConnector.GetData, then rethrown. Because it uses throw err, the stack trace
                // restarts at this method.
                TraceLog traceLog = new TraceLog();
                traceLog.TraceAction("SQL Query execution failed.", "DataConnector.GetData", enTraceLineType.Error);
                traceLog.TraceSqlQuery(cmd, "DataConnector.GetData", Defaults.DefaultInt, enTraceLineType.Error);

                throw err;
            }
        }


        public int GetIdentity(OleDbCommand cmd) {
            // Runs the command and returns the identity value produced by
            // Database.ExecuteNonQueryThenSelectIdentity. This call has no logging wrapper.
            return Database.ExecuteNonQueryThenSelectIdentity(cmd);
        }
        #endregion
        #region READ_ONLY_QUERY
        /// <summary>
        /// Provede daný příkaz jako SQL příkaz
        /// </summary>
        /// <param name="cmd">Je akceptován konkrétní OleDbCommand nastaveným CommandText. Nastavuje se pomocí metody GetNewCommand</param>
        /// <returns>Vrací DataTable objekt</returns>
        public DataTable GetData(OleDbCommand cmd) {
            try {
                return Database.ExecuteQuery(cmd);
            } catch (Exception err) {
                TraceLog traceLog = new TraceLog();
                traceLog.TraceAction("SQL Query execution failed.", "DataConnector.GetData", enTraceLineType.Error);
                traceLog.TraceSqlQuery(cmd, "DataConnector.GetData", Defaults.DefaultInt, enTraceLineType.Error);

                throw err;
            }
        }

        /// <summary>
        /// Vrací aktuální datum a čas databázového serveru.
        /// </summary>
        /// <returns>Datum a čas databázového serveru.</returns>
        public DateTime getServerDateTime() {
            return Database.Now();
        }

        /// <summary>
        /// Vrací aktuální datum databázového serveru bez časové složky.
        /// </summary>
        /// <returns>Datum databázového serveru.</returns>
        public DateTime getServerDate() {
            // Subtracting the hour, minute, second and millisecond already reaches midnight, and
            // .Date also drops any remaining ticks. Example: 14:35:20.250 becomes 00:00:00.000 of
            // the same day.
            DateTime curDateTimeNow = Database.Now();
            DateTime curDateTime = curDateTimeNow.AddHours(-curDateTimeNow.Hour);
            curDateTime = curDateTime.AddMinutes(-curDateTimeNow.Minute);
            curDateTime = curDateTime.AddSeconds(-curDateTimeNow.Second);
            return curDateTime.AddMilliseconds(-curDateTimeNow.Millisecond).Date;
        }

        public int? GetScalar(OleDbCommand cmd) {
            int? value = null;
            // A null result gives null. Any other value goes through Convert.ToInt32, so DBNull or
            // a non-numeric value throws.
            object dbObj = Database.ExecuteScalar(cmd);
            if (dbObj != null) {
                value = Convert.ToInt32(dbObj);
            }
            return value;
        }
        #endregion
        #region TRANSACTION

        /// <summary>
        /// Začátek transakce.
        /// </summary>
        public void BeginTrans() {
			// A second BeginTrans keeps the first transaction. There is no nesting count, so the
			// first commit or rollback ends it.
			if (_Transaction  == null) {
				_Transaction = Database.Transaction.RequireTransaction();
			}
        }

        /// <summary>
        /// Potvrdí transakci.
        /// </summary>
        public void CommitTrans() {
			// Committing without a transaction is an error, while RollbackTrans without one does
			// nothing, so rollback can be called from any cleanup path.
			if (_Transaction  == null) {
				throw new System.InvalidOperationException("No transaction started");
			}
			// If Commit throws, _Transaction stays set, and RollbackTrans can still be called.
			_Transaction.Commit();
			_Transaction = null;
		}

        /// <summary>
        /// Rollback transakce.
        /// </summary>
        public void RollbackTrans() {
			if (_Transaction  != null) {
				_Transaction.Rollback();
				_Transaction = null;
			}
		}


		#endregion

        #endregion        

		/// <summary>
        /// Vrací popis připojení ve tvaru [server]\databáze (u Oracle [server]\login).
		/// </summary>
		/// <returns></returns>
		public override String ToString() {
			// Only MSSQL and Oracle are described; Oracle shows the login in place of the
			// database.
			switch (_SQLConfig.TypDatabaze) {
				case enDatabaze.MSSQL:
					return string.Format("[{0}]\\{1}", _SQLConfig.Server, _SQLConfig.Database);
				case enDatabaze.Oracle:
					return string.Format("[{0}]\\{1}", _SQLConfig.Server, _SQLConfig.Login);
				default:
					throw new NotImplementedException();
			} //switch
		}

        /// <summary>
        /// Nastaví singleton instanci
        /// </summary>
        /// <param name="uloziste">SQLConfig.enUloziste</param>
        /// <param name="newInstanceValue">Value</param>
        protected static void SetInstance(SQLConfig.enUloziste uloziste, DataConnector newInstanceValue) {
            // Any store not listed throws ArgumentException rather than being ignored.
            switch (uloziste) {
                case SQLConfig.enUloziste.IDM: _DataConnectorIDM = newInstanceValue; break;
                case SQLConfig.enUloziste.ROB: _DataConnectorROB = newInstanceValue; break;
                case SQLConfig.enUloziste.ROS: _DataConnectorROS = newInstanceValue; break;
                case SQLConfig.enUloziste.RUIAN: _DataConnectorRUIAN = newInstanceValue; break;
                case SQLConfig.enUloziste.FENIX: _DataConnectorFENIX = newInstanceValue; break;
                case SQLConfig.enUloziste.FENIX_II: _DataConnectorFENIXII = newInstanceValue; break;
                default: throw new ArgumentException( String.Format("Unexpected value {0}.", uloziste.ToString()), "uloziste");
            } // switch
        }
        /// <summary>
        /// Vrací singleton instance
        /// </summary>
        /// <param name="Uloziste">SQLConfig.enUloziste</param>
        /// <returns>DataConnector instance</returns>
        public static DataConnector GetInstance(SQLConfig.enUloziste Uloziste) {
            // On first creation the connector is returned only if it has a config, yet it is
            // cached either way, so later calls return the cached object. Creation also runs the
            // constructor's update scripts, so the first call for a store can take time. A store
            // not listed in the switch returns null.
            DataConnector instance = null;

            switch (Uloziste) {
                case SQLConfig.enUloziste.IDM:
                    if (_DataConnectorIDM == null) {
                        _DataConnectorIDM = new DataConnector(Uloziste);
                        instance = _DataConnectorIDM._SQLConfig == null ? null : _DataConnectorIDM;
                    } else {
                        instance = _DataConnectorIDM;
                    }
                    break;
                case SQLConfig.enUloziste.ROB:
                    if (_DataConnectorROB == null) {
                        _DataConnectorROB = new DataConnector(Uloziste);
                        instance = _DataConnectorROB._SQLConfig == null ? null : _DataConnectorROB;
                    } else {
                        instance = _DataConnectorROB;
                    }
                    break;
                case SQLConfig.enUloziste.ROS:
                    if (_DataConnectorROS == null) {
                        _DataConnectorROS = new DataConnector(Uloziste);
                        instance = _DataConnectorROS._SQLConfig == null ? null : _DataConnectorROS;
                    } else {
                        instance = _DataConnectorROS;
                    }
                    break;
                case SQLConfig.enUloziste.RUIAN:
                    if (_DataConnectorRUIAN == null) {
                        _DataConnectorRUIAN = new DataConnector(Uloziste);
                        instance = _DataConnectorRUIAN._SQLConfig == null ? null : _DataConnectorRUIAN;
                    } else {
                        instance = _DataConnectorRUIAN;
                    }
                    break;
                case SQLConfig.enUloziste.FENIX:
                    if (_DataConnectorFENIX == null) {
                        _DataConnectorFENIX = new DataConnector(Uloziste);
                        instance = _DataConnectorFENIX._SQLConfig == null ? null : _DataConnectorFENIX;
                    } else {
                        instance = _DataConnectorFENIX;
                    }
                    break;
                case SQLConfig.enUloziste.FENIX_II:
                    if (_DataConnectorFENIXII == null) {
                        _DataConnectorFENIXII = new DataConnector(Uloziste);
                        instance = _DataConnectorFENIXII._SQLConfig == null ? null : _DataConnectorFENIXII;
                    } else {
                        instance = _DataConnectorFENIXII;
                    }
                    break;
            }
            return instance;
        }

        /// <summary>
        /// Vrací singleton instanci úložiště IDM (tvar volání starších klientů).
        /// </summary>
        public static DataConnector GetInstance() {
            return GetInstance(SQLConfig.enUloziste.IDM);
        }

        private static Database buildDatabaseFromConfig(ISQLConfig config) {
            return new Database(buildConnectInfoFromConfig(config));
        }
        private static ConnectionStringParts buildConnectInfoFromConfig(ISQLConfig config) {
            ConnectionStringParts connect;
            // Only the SQL Server parts get an initial catalog. For both kinds, the server, login
            // and password go into DataSource, UserId and Password.
            switch (config.TypDatabaze) {
                    case enDatabaze.MSSQL:
                    connect = buildMsSqlConnect(config);
                    break;
                    case enDatabaze.Oracle:
                    connect = new OracleConnectionStringParts();
                    break;
                default:
                    throw new NotImplementedException();
            }

            connect.DataSource = config.Server;
            connect.UserId = config.Login;
            connect.Password = config.Password;
            return connect;
        }

        private static ConnectionStringParts buildMsSqlConnect(ISQLConfig config) {
            return new SqlConnectionStringParts {
                InitialCatalog = config.Database
            };
        }

        /// <summary>
        /// Each missing setting is traced, and any one missing skips the update scripts but not
        /// construction, so GetInstance still caches the connector.
        /// </summary>
        private DataConnector(SQLConfig.enUloziste uloziste) {
            TraceLog tLog = new TraceLog();
            Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - enter", uloziste.ToString()));

            _SQLConfig = new SQLConfig(uloziste);
            bool flgRunEmbeddedScripts = true;

            if (string.IsNullOrEmpty(_SQLConfig.Database)) {
                Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - v konfig. souboru nenalezena hodnota pro položku Database", uloziste.ToString()));
                flgRunEmbeddedScripts = false;
            }

            if (string.IsNullOrEmpty(_SQLConfig.Login)) {
                Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - v konfig. souboru nenalezena hodnota pro položku Login", uloziste.ToString()));
                flgRunEmbeddedScripts = false;
            }

            if (string.IsNullOrEmpty(_SQLConfig.Password)) {
                Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - v konfig. souboru nenalezena hodnota pro položku Password", uloziste.ToString()));
                flgRunEmbeddedScripts = false;
            }

            if (string.IsNullOrEmpty(_SQLConfig.Server)) {
                Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - v konfig. souboru nenalezena hodnota pro položku Server", uloziste.ToString()));
                flgRunEmbeddedScripts = false;
            }

            if (!flgRunEmbeddedScripts) {
                Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - metoda RunEmbeddedScripts nebyla spuštěna", uloziste.ToString()));
                tLog.TraceAction(string.Format("DataConnector.ctor({0}) - metoda RunEmbeddedScripts nebyla spuštěna", uloziste.ToString()), "DataConnector konstruktor", enTraceLineType.Information);
            }

            // Each store runs scripts from its own resource namespace with its own table argument.
            // IDM skips them on Oracle, FENIX_II uses the separate Fenix2 runner, and FENIX runs
            // none.
            if (flgRunEmbeddedScripts) {
                switch (uloziste) {
                    case SQLConfig.enUloziste.RUIAN:
                        Trace.TraceInformation("Calling RunEmbeddedScripts RUIAN");
                        tLog.TraceAction("Calling RunEmbeddedScripts RUIAN", "RunEmbeddedScripts", enTraceLineType.Information);
                        ScriptExecutor.RunEmbeddedScripts(this, "Syvafen.KZR", "UpdateScripts.RUIAN", "kzr_rn_sysinfo");
                        break;
                    case SQLConfig.enUloziste.ROB:
                        Trace.TraceInformation("Calling RunEmbeddedScripts ROB");
                        tLog.TraceAction("Calling RunEmbeddedScripts ROB", "RunEmbeddedScripts", enTraceLineType.Information);
                        ScriptExecutor.RunEmbeddedScripts(this, "Syvafen.KZR", "UpdateScripts.ROB", "kzr_rob_sysinfo");
                        break;
                    case SQLConfig.enUloziste.ROS:
                        Trace.TraceInformation("Calling RunEmbeddedScripts ROS");
                        tLog.TraceAction("Calling RunEmbeddedScripts ROS", "RunEmbeddedScripts", enTraceLineType.Information);
                        ScriptExecutor.RunEmbeddedScripts(this, "Syvafen.KZR", "UpdateScripts.ROS", "kzr_ros_sysinfo");
                        break;
                    case SQLConfig.enUloziste.IDM:
                        Trace.TraceInformation("Calling RunEmbeddedScripts IDM");
                        tLog.TraceAction("Calling RunEmbeddedScripts IDM", "RunEmbeddedScripts", enTraceLineType.Information);
                        if (_SQLConfig.TypDatabaze == enDatabaze.Oracle) {
                            break;
                        }
                        ScriptExecutor.RunEmbeddedScripts(this, "Syvafen.IDM", "UpdateScripts", "idm_sysinfo");
                        break;
                    case SQLConfig.enUloziste.FENIX_II:
                        Trace.TraceInformation("Calling RunEmbeddedScripts IDM for db Fenix .NET");
                        tLog.TraceAction("Calling RunEmbeddedScripts Fenix .NET", "RunEmbeddedScripts", enTraceLineType.Information);
                        ScriptExecutor.RunEmbeddedScriptsFenix2(this, "Syvafen.IDM", "UpdateScripts", "idm_sysinfo");
                        break;
                    default:
                        break; //provede se jen pro zmiňované DB
                } //switch
            }
            Trace.TraceInformation(string.Format("DataConnector.ctor({0}) - return", uloziste.ToString()));
        }

		/// <summary>
		/// Uses a config supplied by the caller; the connector is not cached and runs no update
		/// scripts.
		/// </summary>
		public DataConnector(ISQLConfig sqlConfig) {
			if (sqlConfig == null) {
				throw new ArgumentNullException("sqlConfig");
			}
			_SQLConfig = sqlConfig;
		}

		/// <summary>
		/// Vrací novou instanci DataConnectoru. Data se berou z konfiguračního souboru.
		/// </summary>
		/// <param name="uloziste"></param>
		/// <returns></returns>
		public static DataConnector GetInstanceforWeb(SQLConfig.enUloziste uloziste) {
			// Unlike GetInstance, every call returns a new, uncached connector that runs no update
			// scripts. The initializer sets the private config after the parameterless constructor
			// has run.
			DataConnector dBase = new DataConnector {
					_SQLConfig = new SQLConfig(uloziste)
				};

			return dBase;
		}

		#region constructors
		/// <summary>
		/// Leaves _SQLConfig null, so Database access throws until a config is set by the object
		/// initializer in GetInstanceforWeb.
		/// </summary>
		public DataConnector() {
        }
        #endregion constructors
    }
}
