/*
 * Loads, edits, saves and deletes one row of the idm_ors_funkce table, and keeps a queue of audit
 * entries for field edits. The id constructor reads the row through the audit-store DataConnector
 * and assigns each column through the public setters while _prvotniNaplneni is still false, so
 * loading queues nothing. Only after that flag is set do changes to the audited properties add
 * AuditLog entries to _auditChanges. Ulozit inserts when _idFunkce still holds Defaults.DefaultInt
 * and updates otherwise, writing the queued entries only after an UPDATE. Zneplatnit ends validity
 * by moving PlatnostDo to the previous server day and saving, and Smazat removes the row.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Business;
using Syvafen.ORS.Business;
using Syvafen.Core.Exceptions;


namespace Syvafen.ORS.Business
{
  public class Funkce
  {

      /// <summary>
      /// Set to true only at the end of a successful load in the id constructor. While it is false,
      /// setters store values without queuing audit entries, so an instance made by the
      /// parameterless constructor records no field history.
      /// </summary>
      private bool _prvotniNaplneni;
      /// <summary>
      /// Defaults.DefaultInt means the position has not been stored yet: Ulozit then runs an INSERT
      /// and replaces it with the generated identity, and Smazat does nothing.
      /// </summary>
      internal int _idFunkce = Defaults.DefaultInt;
      /// <summary>
      /// Changes to this id and to the organisational unit id are not audited; their setters only
      /// store the new value.
      /// </summary>
      private int? _idFunkceNadr;
      private int? _idOrgJednotka;
      private string _nazev;
      private string _kod;
      private string _zkratka;
      private string _popis;
      private bool _jeVedouci;
      private DateTime? _platnostOd;
      private string _duvodOd;
      private DateTime? _platnostDo;
      private string _duvodDo;
      /// <summary>
      /// Holds audit entries queued by setters after loading; Ulozit writes and empties it only in
      /// its UPDATE branch.
      /// </summary>
      private List<AuditLog> _auditChanges = new List<AuditLog>();
     

      #region Properties
    
      /// <summary>
      ///  Id funkce
      /// </summary>
      public int IdFunkce
      {
          get { return _idFunkce; }
      }

      ///<summary>Id Funkce nadřízené</summary>
      public int? IdFunkceNadr
      {
          get { return (_idFunkceNadr); }
          set
          {
              if (_idFunkceNadr != value)
              {
                  _idFunkceNadr = value;
              }
          }
      }

      ///<summary>Id organizační jednotky</summary>
      public int? IdOrgJednotka
      {
          get { return (_idOrgJednotka); }
          set
          {
              if (_idOrgJednotka != value)
              {
                  _idOrgJednotka = value;
              }
          }
      }

      ///<summary>Název</summary>
      public string Nazev
      {
          get { return (_nazev); }
          set
          {
              if (_nazev != value)
              {
                  // Changing the same property twice before saving queues two entries: setting
                  // Nazev from A to B and then to C queues A→B and B→C.
                  if (_prvotniNaplneni)
                  {
                      //log save Nazev
                      _auditChanges.Add(new AuditLog(_idFunkce,enTrida.Funkce,Syvafen.ORS.Properties.Resources.DetailNazev,_nazev,value));
                  }
                  _nazev = value;
              }
          }
      }

      ///<summary>Zkratka</summary>
      public string Zkratka
      {
          get { return (_zkratka); }
          set
          {
              if (_zkratka != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save Zkratka
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailFunkceZkratka, _zkratka, value));
                  }
                  _zkratka = value;
              }
          }
      }

      ///<summary>Kod</summary>
      public string Kod
      {
          get { return (_kod); }
          set
          {
              if (_kod != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save Kod
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailFunkceKod, _kod, value));
                  }
                  _kod = value;
              }
          }
      }

      ///<summary>Popis</summary>
      public string Popis
      {
          get { return (_popis); }
          set
          {
              if (_popis != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save Popis
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailPopis, _popis, value));
                  }
                  _popis = value;
              }
          }
      }

      ///<summary>Je vedoucí</summary>
      public bool JeVedouci
      {
          get { return (_jeVedouci); }
          set
          {
              if (_jeVedouci != value)
              {
                  // Old and new flags are stored as their Convert.ToString text, True or False.
                  if (_prvotniNaplneni)
                  {
                      //log save JeVedouci
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailFunkceVedouci, Convert.ToString(_jeVedouci), Convert.ToString(value)));
                  }
                  _jeVedouci = value;
              }
          }
      }

      ///<summary>Platnost od</summary>
      public DateTime? PlatnostOd
      {
          get { return (_platnostOd); }
          set
          {

              // The connector is fetched on every set, but the server date is requested only when
              // value is null, because ?? evaluates its right side only in that case.
              var connector = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              // Null never reaches the field: it is replaced by the server's current date, so
              // assigning null means valid from today.
              DateTime? dateInput = value ?? connector.getServerDate();
              if (_platnostOd != dateInput)
              {
                  // The flag is true only after a load that gave PlatnostOd a non-null value, so
                  // .Value on the old value always has something to read here.
                  if (_prvotniNaplneni)
                  {
                      //log save PlatnostOd
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), dateInput.Value.ToShortDateString()));
                  }
                  _platnostOd = dateInput;
              }
          }
      }

      ///<summary>Důvod od</summary>
      public string DuvodOd
      {
          get { return (_duvodOd); }
          set
          {
              if (_duvodOd != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save DuvodOd
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailDuvodOd, _duvodOd, value));
                  }
                  _duvodOd = value;
              }
          }
      }

      ///<summary>Platnost do</summary>
      public DateTime? PlatnostDo
      {
          get { return (_platnostDo); }
          set
          {
              // Unlike PlatnostOd, null here becomes Defaults.DefaultDatetime rather than the
              // server date, so after any assignment the end date is not null.
              DateTime? dateInput = (value == null) ? Defaults.DefaultDatetime : value.Value;
            
              if (_platnostDo != dateInput )
              {
                  if (_prvotniNaplneni)
                  {
                      //log save PlatnostDo
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), dateInput.Value.ToShortDateString()));
                  }
                  _platnostDo = dateInput;
              }
          }
      }

      ///<summary>Důvod do</summary>
      public string DuvodDo
      {
          get { return (_duvodDo); }
          set
          {
              if (_duvodDo != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save DuvodDo
                      _auditChanges.Add(new AuditLog(_idFunkce, enTrida.Funkce, Syvafen.ORS.Properties.Resources.DetailDuvodDo,_duvodDo, value));
                  }
                  _duvodDo = value;
              }
          }
      }

      /// <summary>
      /// True when the server time lies between PlatnostOd and PlatnostDo, both ends inclusive (the
      /// whole day of PlatnostDo counts). The result is false if either bound is null.
      /// </summary>
      public bool JeAktualnePlatny
      {
        get
        {
          // The server clock is queried on every read of this property.
          DateTime datumServer = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit).getServerDateTime();
          // PlatnostDo is compared with the date part only. If PlatnostDo is today at midnight and
          // the server time is 15:00 today, PlatnostDo >= today 00:00 holds, so the position still
          // counts as valid.
          if (this.PlatnostOd <= datumServer && PlatnostDo >= datumServer.Date)
            return true;
          else
            return false;
        }
      }

      /// <summary>
      /// Název organizační jednotky
      /// </summary>
      public string OrganizacniJednotkaNazev
      {
        get 
        {
          // Returns null when _idOrgJednotka is null, which happens on a new instance that was
          // never assigned one. Each read of this property loads the unit anew.
          if (_idOrgJednotka == null)
              return null;
          OrganizacniJednotka orgJed = new OrganizacniJednotka((int)_idOrgJednotka);

          return orgJed.Nazev;
        }
      }

      #endregion
      #region Constructors
      /// <summary>
      /// Konstruktor načítající data o funkci na zákkladě jejího id
      /// </summary>
      /// <param name="id">Id funkce, jejíž data chceme načíst</param>
  public Funkce(int id)
      {
          try
          {
              // The query uses a positional ? placeholder, because OleDb binds parameters by their
              // order and not by the @ name.
              DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              OleDbCommand commandSelect = connectorUlozAudit.GetNewCommand();
              commandSelect.CommandType = System.Data.CommandType.Text;
              commandSelect.Parameters.Add("@idFunkce", OleDbType.Integer).Value = id;

              commandSelect.CommandText = "SELECT * from idm_ors_funkce WHERE id_funkce=?";
              System.Data.DataTable dtblFunkce = connectorUlozAudit.GetData(commandSelect);
        
              // When no row matches, or more than one does, nothing is assigned: _idFunkce keeps
              // Defaults.DefaultInt and the flag stays false, so a later Ulozit would INSERT a new
              // row instead of updating.
              if (dtblFunkce.Rows.Count == 1)
              {
                 _idFunkce = id;
                 // A database null is kept as null, so a loaded position writes null back on save.
                 IdFunkceNadr = DAKonverze.ToInt32(dtblFunkce.Rows[0]["id_funkce_nadr"]);
                 IdOrgJednotka = DAKonverze.ToInt32(dtblFunkce.Rows[0]["id_organizacni_jednotka"]);
                 Nazev = DAKonverze.ToString(dtblFunkce.Rows[0]["nazev"]);
                 Zkratka = DAKonverze.ToString(dtblFunkce.Rows[0]["zkratka"]);
                 Kod = DAKonverze.ToString(dtblFunkce.Rows[0]["kod"]);
                 Popis = DAKonverze.ToString(dtblFunkce.Rows[0]["popis"]);
                 // A null leadership flag loads as false.
                 JeVedouci = DAKonverze.ToBoolean(dtblFunkce.Rows[0]["je_vedouci"]) ?? false;
                 // The fallback is applied before the setter runs, so a null start date loads as
                 // Defaults.DefaultDatetime and not as the server date.
                 PlatnostOd = DAKonverze.ToDateTime(dtblFunkce.Rows[0]["platnost_od"]) ?? Syvafen.Core.Defaults.DefaultDatetime;
                 PlatnostDo = DAKonverze.ToDateTime(dtblFunkce.Rows[0]["platnost_do"]) ?? Syvafen.Core.Defaults.DefaultDatetime;
                 DuvodOd = DAKonverze.ToString(dtblFunkce.Rows[0]["duvod_od"]);
                 DuvodDo = DAKonverze.ToString(dtblFunkce.Rows[0]["duvod_do"]);
                // Set last, so none of the assignments above queue audit entries.
                _prvotniNaplneni = true;
              }
          }
          catch (Exception ex)
          {
              // Any failure, including one from the connector, is rethrown as a DataException with
              // the original as its inner exception.
              throw (new DataException("Chyba při výběru dat z tabulky funkcí", ex));
          }
    
      }

      /// <summary>
      /// Konstruktor vytvářející instanci třídy
      /// </summary>
      public Funkce()
      {
      }
      #endregion

      #region Methods

      public void Zneplatnit()
      {
          DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
          // Ends validity on the previous server day, so JeAktualnePlatny turns false from today.
          // On a loaded instance this change queues a PlatnostDo audit entry, which the following
          // Ulozit writes.
          PlatnostDo = connectorUlozAudit.getServerDate().AddDays(-1);
          Ulozit();
      }

    public void Ulozit()
      {
         
          try
          {
              // The permission exception is thrown inside the try, so callers receive it as the
              // inner exception of the generic saving DataException below.
              if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(Oprava.PrideleniUvazku) == false)
            {
              throw (new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace."));
            }

              DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              OleDbCommand command = connectorUlozAudit.GetNewCommand();
              command.CommandType = System.Data.CommandType.Text;
              // A null value is passed to the parameter as a database null.
              command.Parameters.Add("@idFunkceNadr", OleDbType.Integer).Value = (object)IdFunkceNadr ?? DBNull.Value;
              command.Parameters.Add("@idOrgJed", OleDbType.Integer).Value = (object)IdOrgJednotka ?? DBNull.Value;
              command.Parameters.Add("@nazev", OleDbType.VarChar).Value = (object)Nazev ?? DBNull.Value;
              command.Parameters.Add("@zkratka", OleDbType.VarChar).Value = (object)Zkratka ?? DBNull.Value;
              command.Parameters.Add("@kod", OleDbType.VarChar).Value = (object)Kod ?? DBNull.Value;
              command.Parameters.Add("@popis", OleDbType.VarChar).Value = (object)Popis ?? DBNull.Value;
              // JeVedouci is a non-nullable bool, so it is sent as it is.
              command.Parameters.Add("@jeVedouci", OleDbType.Boolean).Value = JeVedouci;
              command.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)PlatnostOd ?? DBNull.Value;
              command.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)DuvodOd ?? DBNull.Value;
              command.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)PlatnostDo ?? DBNull.Value;
              command.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)DuvodDo ?? DBNull.Value;


              // Parameters were added in the column order that both statements use, because OleDb
              // fills the ? placeholders by position.
              if (_idFunkce == Defaults.DefaultInt)
              {

                  command.CommandText = "INSERT INTO idm_ors_funkce (id_funkce_nadr, id_organizacni_jednotka, nazev, zkratka, kod, popis, je_vedouci, platnost_od,  duvod_od,  platnost_do,  duvod_do) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                  
                  // GetIdentity runs the INSERT and returns the new id, which turns later Ulozit
                  // calls into UPDATEs. The audit queue is not touched here. It is empty on a new
                  // instance, and the flag stays false after the insert, so edits made on this
                  // instance afterwards are not queued.
                  _idFunkce = connectorUlozAudit.GetIdentity(command);

              }
              else
              {
                  // Added last so that it fills the final ? in the WHERE clause.
                  command.Parameters.Add("@funkceId", OleDbType.Integer).Value = _idFunkce;
                  command.CommandText = "UPDATE idm_ors_funkce SET " + 
                    " id_funkce_nadr=?, id_organizacni_jednotka=?, nazev=?, zkratka=?, kod=?, popis=?, je_vedouci=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? " + 
                    " WHERE id_funkce=?";
                  connectorUlozAudit.ExecuteNonQuery(command);
                  // Queued changes are written only after the UPDATE succeeds, and the list is
                  // cleared afterwards.
                  foreach (Syvafen.Core.Business.AuditLog item in _auditChanges)
                  {
                      item.Ulozit();
                  }
                  _auditChanges.Clear();
              }
          }
          catch (Exception ex)
          {
              throw (new DataException("Chyba při ukládání dat do tabulky funkcí ", ex));
          }
      }


      /// <summary>
      /// Smaže funkci
      /// </summary>
      public void Smazat()
      {
          // An unsaved instance is skipped silently, without the permission check.
          if (_idFunkce != Defaults.DefaultInt)
          {
              try
              {
                  if (Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(Oprava.PrideleniUvazku) == false)
                  {
                      throw (new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace."));
                  }

                  DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
                  OleDbCommand command = connectorUlozAudit.GetNewCommand();
                  command.CommandType = System.Data.CommandType.Text;
                  command.Parameters.Add("@funkceId", OleDbType.Integer).Value = _idFunkce;
                  command.CommandText = "DELETE FROM idm_ors_funkce WHERE id_funkce=?";

                  // No audit entry is written, and _idFunkce keeps its value after the delete.
                  connectorUlozAudit.ExecuteNonQuery(command);
              }
              catch (Exception ex)
              {
                  throw (new DataException("Chyba při mazání dat tabulky funkcí", ex));
              }
          }
      }

      #endregion

      #region override functions
      /// <summary>
      /// Vrátí název funkce
      /// </summary>
      /// <returns></returns>
      public override string ToString()
      {
          // Returns null when no name has been set.
          return this.Nazev;
      }
      #endregion

  }
}
