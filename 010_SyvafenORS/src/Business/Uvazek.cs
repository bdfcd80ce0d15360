/*
 * Represents one row of idm_ors_uvazek, which links an employee id with a position id and a
 * validity period, and supports loading, editing with audit history, saving, invalidating and
 * deleting it. Loading goes through UvazekInit, which assigns the columns via the setters before
 * _prvotniNaplneni is set, fills cached display names for the employee and the position with extra
 * queries, and then enables auditing. Ulozit inserts when _idUvazek still holds
 * Defaults.DefaultInt and writes a creation audit entry; otherwise it updates and flushes the
 * queued field changes. Smazat deletes the row and records a deletion entry that carries the
 * cached names.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Business;
using System.Data.OleDb;
using Syvafen.Core.Exceptions;


namespace Syvafen.ORS.Business
{
  public class Uvazek
  {
      /// <summary>
      /// Filled only by UvazekInit, together with the employee name below, and not refreshed when
      /// IdFunkce or IdZamestnanec change later.
      /// </summary>
      private string _nazevFunkce;
      private string _nazevZamestanec;
      /// <summary>
      /// Becomes true at the end of a successful UvazekInit. Until then, setters store values
      /// without queuing audit entries.
      /// </summary>
      private bool _prvotniNaplneni;
      /// <summary>
      /// Defaults.DefaultInt marks an unsaved instance: Ulozit inserts and Smazat does nothing.
      /// </summary>
      internal int _idUvazek = Defaults.DefaultInt;
      private int _idZamestnanec;
      private int _idFunkce;
      private string _nazev;
      /// <summary>
      /// Both dates start as null on a new instance and stay null until they are assigned.
      /// </summary>
      private DateTime? _platnostOd = null;
      private string _duvodOd;
      private DateTime? _platnostDo = null;
      private string _duvodDo;
      /// <summary>
      /// Pending field changes are written only by the UPDATE branch of Ulozit. The list is
      /// cleared once they are written, so each queued entry is written only once.
      /// </summary>
      private List<AuditLog> _auditChanges = new List<AuditLog>();

      #region Properties

      /// <summary>
      ///  Id úvazku
      /// </summary>
      public int IdUvazek
      {
          get { return _idUvazek; }
      }

      ///<summary>Id Zamestnance</summary>
      public int IdZamestnanec
      {
          get { return (_idZamestnanec); }
          set
          {
              if (_idZamestnanec != value)
              {
                  // Ids are audited as text; changing the employee from 12 to 15 queues the values
                  // 12 and 15.
                  if (_prvotniNaplneni)
                  {
                      //log save IdZamestnanec
                      _auditChanges.Add(new AuditLog(_idUvazek,enTrida.Uvazek,Syvafen.ORS.Properties.Resources.Zamestnanec,Convert.ToString(_idZamestnanec),Convert.ToString(value)));
                  }
                  _idZamestnanec = value;   
              }
          }
      }

      ///<summary>Id Funkce</summary>
      public int IdFunkce
      {
          get { return (_idFunkce); }
          set
          {
              if (_idFunkce != value)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save IdFunkce
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.Funkce, Convert.ToString(_idFunkce), Convert.ToString(value)));
                  }
                  _idFunkce = value;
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
                  if (_prvotniNaplneni)
                  {
                      //log save Nazev
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.DetailNazev, _nazev, value));
                  }
                  _nazev = value;
              }
          }
      }

      ///<summary>Platnost od</summary>
      public DateTime? PlatnostOd
      {
          get { return (_platnostOd); }
          set
          {

              var connector = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              // Null becomes the server's current date, and the server is asked only in that case;
              // a loaded instance therefore always has a non-null old value for the audit line
              // below.
              DateTime? dateInput = value ?? connector.getServerDate();
              if (_platnostOd != dateInput)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save PlatnostOd
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), dateInput.Value.ToShortDateString()));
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
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.DetailDuvodOd, _duvodOd, value));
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
              // Null becomes Defaults.DefaultDatetime, so after any assignment the end date is not
              // null.
              DateTime? dateInput = (value == null) ? Defaults.DefaultDatetime : value.Value;
              if (_platnostDo != dateInput)
              {
                  if (_prvotniNaplneni)
                  {
                      //log save PlatnostDo
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), dateInput.Value.ToShortDateString()));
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
                      _auditChanges.Add(new AuditLog(_idUvazek, enTrida.Uvazek, Syvafen.ORS.Properties.Resources.DetailDuvodDo,_duvodDo, value));
                  }
                  _duvodDo = value;
              }
          }
      }

      public bool JeAktualnePlatny
      {
        get
        {
          // The start is compared with the full server date-time and the end with the server date
          // only, so a PlatnostDo of today keeps the assignment valid for the whole day. If either
          // bound is null, the lifted comparison is false and so is the result.
          DateTime datumServer = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit).getServerDateTime();
          if (this.PlatnostOd <= datumServer && PlatnostDo >= datumServer.Date)
            return true;
          else
            return false;
        }
      }

      /// <summary>
      /// Název funkce
      /// </summary>
      public string NazevFunkce
      {
          get { return _nazevFunkce; }
      }

      /// <summary>
      /// Název zaměstnance
      /// </summary>
      public string NazevZamestnanec
      {
          get { return _nazevZamestanec; }
      }

      #endregion

      #region Constructors

      /// <summary>
      /// Konstruktor načítající data o úvazku na základě jeho id
      /// </summary>
      /// <param name="id">Id úvazku, jehož data chceme načíst</param>
      public Uvazek(int id)
      {
          // If the id matches no row, the instance stays unsaved.
          UvazekInit(id);
      }

      /// <summary>
      /// Konstruktor načítající data na zákalde id zaměstnance a id funkce
      /// </summary>
      /// <param name="idZamestnanec">id zaměstnance</param>
      /// <param name="idFunkce">id funkce</param>
      public Uvazek(int idZamestnanec, int idFunkce)
      {
        // Looks up the assignment by its employee and position pair. When GetScalar gives null,
        // the instance stays new with no id, and Ulozit would insert that pair.
        DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
        OleDbCommand commandUvId = connectorUlozAudit.GetNewCommand();

        commandUvId.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = idZamestnanec;
        commandUvId.Parameters.Add("@idFunkce", OleDbType.Integer).Value = idFunkce;
        commandUvId.CommandText = "select id_uvazek from idm_ors_uvazek where id_zamestnanec = ? and id_funkce = ?";

        int? uvId = connectorUlozAudit.GetScalar(commandUvId);
        if (uvId != null)
        {
          this.UvazekInit((int)uvId);
        }
      }
      /// <summary>
      /// Konstruktor vytvářející instanci třídy
      /// </summary>
      public Uvazek()
      {
      }

      /// <summary>
      /// Any failure, including one from the nested Funkce load, is rethrown as a DataException.
      /// </summary>
      private void UvazekInit(int id)
      {
          try
          {
              DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              OleDbCommand commandSelect = connectorUlozAudit.GetNewCommand();
              commandSelect.CommandType = System.Data.CommandType.Text;
              commandSelect.Parameters.Add("@idUvazek", OleDbType.Integer).Value = id;

              commandSelect.CommandText = "SELECT * from idm_ors_uvazek WHERE id_uvazek=?";
              System.Data.DataTable dtblUvazek = connectorUlozAudit.GetData(commandSelect);
        
              // With zero or several matching rows nothing is loaded, and the instance stays
              // unsaved.
              if (dtblUvazek.Rows.Count == 1)
              {
                 _idUvazek = id;
                 // A null employee or position id loads as 0. That 0 is also what skips the name
                 // lookups below.
                 IdZamestnanec = (DAKonverze.ToInt32(dtblUvazek.Rows[0]["id_zamestnanec"]) ?? 0);
                 IdFunkce = (DAKonverze.ToInt32(dtblUvazek.Rows[0]["id_funkce"]) ?? 0);
                 Nazev = DAKonverze.ToString(dtblUvazek.Rows[0]["nazev"]);
                 _nazevZamestanec = null;
                 if (IdZamestnanec != 0)
                 {
                   OleDbCommand commandSelectZam = connectorUlozAudit.GetNewCommand();
                   commandSelectZam.CommandType = System.Data.CommandType.Text;
                   commandSelectZam.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;

                   commandSelectZam.CommandText = "SELECT prijmeni, jmeno from idm_zamestnanec WHERE id_zamestnanec=?";
                   System.Data.DataTable dtblZamestnajci = connectorUlozAudit.GetData(commandSelectZam);

                   if (dtblZamestnajci.Rows.Count == 1)
                   {
                     // The name is formed as surname, a space, then first name. A missing employee
                     // row leaves it null.
                     _nazevZamestanec = DAKonverze.ToString(dtblZamestnajci.Rows[0]["prijmeni"]) + " " + 
                                        DAKonverze.ToString(dtblZamestnajci.Rows[0]["jmeno"]); 
                   }
                 }
                 _nazevFunkce = null;
                 if (IdFunkce != 0)
                 {
                   // Loads the whole position only to read its name. A missing position row gives
                   // a null name, and a failure there surfaces as this method's DataException.
                   _nazevFunkce = new Funkce(IdFunkce).Nazev;
                 }
                 // Fallbacks are applied before the setters run, so a null start date loads as
                 // Defaults.DefaultDatetime and not as the server date.
                 PlatnostOd = DAKonverze.ToDateTime(dtblUvazek.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                 PlatnostDo = DAKonverze.ToDateTime(dtblUvazek.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                 DuvodOd = DAKonverze.ToString(dtblUvazek.Rows[0]["duvod_od"]);
                 DuvodDo = DAKonverze.ToString(dtblUvazek.Rows[0]["duvod_do"]);
                // Set last, so none of the loading assignments above are audited.
                _prvotniNaplneni = true;
              }
          }
          catch (Exception ex)
          {
              throw (new DataException("Chyba při výběru dat z tabulky úvazků", ex));
          }
    
      }
      #endregion
    
      #region Methods

      public void Zneplatnit()
      {
          DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
          // Ends validity on the previous server day, so JeAktualnePlatny is false from today. On
          // a loaded instance this change also queues a PlatnostDo audit entry for the save.
          PlatnostDo = connectorUlozAudit.getServerDate().AddDays(-1);
          Ulozit();
      }

    public void Ulozit()
      {
         
          try
          {
            // The permission exception is thrown inside the try, so callers see it only as the
            // inner exception of the saving DataException.
            if (Instance.ActiveSession.JeOpravnenProFunkci(Syvafen.Core.Data.Oprava.PrideleniUvazku) == false)
            {
              throw (new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace."));
            }

              DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
              OleDbCommand command = connectorUlozAudit.GetNewCommand();
              command.CommandType = System.Data.CommandType.Text;
              command.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
              command.Parameters.Add("@idFunkce", OleDbType.Integer).Value = IdFunkce;
              command.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
              // A null PlatnostOd, possible on a new instance that was never assigned one, or any
              // other null value is passed to the parameter as a database null (below).
              command.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
              command.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
              command.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
              command.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
              // Converts every null value to DBNull.Value. The UPDATE's id parameter is added
              // after this loop; it is an int and never null.
              foreach (OleDbParameter par in command.Parameters)
              {
                  if (par.Value == null) { par.Value = DBNull.Value; }
              }

            
              if (_idUvazek == Defaults.DefaultInt)
              {

                  // The column list follows the order in which the parameters were added, because
                  // OleDb fills the ? placeholders by position.
                  command.CommandText = "INSERT INTO idm_ors_uvazek (id_zamestnanec, id_funkce,  nazev,  platnost_od,  duvod_od,  platnost_do,  duvod_do) Values (?, ?, ?, ?, ?, ?, ?)";
                  
                  // GetIdentity runs the INSERT and returns the new id, which the creation entry
                  // below refers to and which turns later saves into UPDATEs.
                  _idUvazek = connectorUlozAudit.GetIdentity(command);


                // The creation entry uses "-" for both old and new value. The queue is not written
                // in this branch; on a new instance it holds nothing, because the flag was never
                // set.
                new AuditLog(_idUvazek, enTrida.Uvazek, "Založení záznamu", "-", "-").Ulozit();

              }
              else
              {
                  // Added last so that it fills the final ? in the WHERE clause.
                  command.Parameters.Add("@uvazekId", OleDbType.Integer).Value = _idUvazek;
                  command.CommandText = "UPDATE idm_ors_uvazek SET id_zamestnanec=?, id_funkce=?, nazev=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? WHERE id_uvazek=?";
                  connectorUlozAudit.ExecuteNonQuery(command);
                  foreach (Syvafen.Core.Business.AuditLog item in _auditChanges)
                  {
                      item.Ulozit();
                  }
                  _auditChanges.Clear();
              }
          }
          catch (Exception ex)
          {
              throw (new DataException("Chyba při ukládání dat do tabulky úvazků ", ex));
          }
      }


      /// <summary>
      /// Smaže úvazek
      /// </summary>
      public void Smazat()
      {
          // An unsaved instance is skipped with no permission check and no audit entry.
          if (_idUvazek != Defaults.DefaultInt)
          {
              try
              {
                  if (Instance.ActiveSession.JeOpravnenProFunkci(Syvafen.Core.Data.Oprava.PrideleniUvazku) == false)
                  {
                    throw (new Syvafen.Core.Exceptions.DataException("Nemáte dostatečná oprávnění k provedení této operace."));
                  }

                  DataConnector connectorUlozAudit = DataConnector.GetInstance(SQLConfig.enUloziste.uloAudit);
                  OleDbCommand command = connectorUlozAudit.GetNewCommand();
                  command.CommandType = System.Data.CommandType.Text;
                  command.Parameters.Add("@uvazekId", OleDbType.Integer).Value = _idUvazek;
                  command.CommandText = "DELETE FROM idm_ors_uvazek WHERE id_uvazek=?";

                  connectorUlozAudit.ExecuteNonQuery(command);

                  // Written only after the delete succeeds. The position and employee names fill
                  // the old and new value slots, and both are null on an instance that was
                  // inserted rather than loaded.
                  new AuditLog(_idUvazek, enTrida.Uvazek, "Smazání úvazku Id: " + _idUvazek.ToString(), NazevFunkce, NazevZamestnanec).Ulozit();
              }
              catch (Exception ex)
              {
                  throw (new DataException("Chyba při mazání dat tabulky úvazků", ex));
              }
          }
      }

      #endregion
  }
}
