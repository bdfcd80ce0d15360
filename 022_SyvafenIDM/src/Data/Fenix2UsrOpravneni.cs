/*
 * Holds one permission row read from a DataRow: application id, permission guid, allow and
 * use-condition flags, and id_oprav_subj. Only the DataRow constructor fills the fields, through
 * FillObject.
 */
namespace Syvafen.IDM.Data
{
  using System;
  using System.Data;
  using Syvafen.Core.Data;

  public class Fenix2UsrOpravneni
  {
    private int _idOprav;
    private int _idApl;
    private bool _allow;
    private bool _useCondition;
    private int _idOpravSubj;
    private bool _akceOk;
    private bool _prvotniNaplneni;
    private Guid? _uidOprav = new Guid(Guid.Empty.ToString());

    public Fenix2UsrOpravneni()
    {
    }

    public Fenix2UsrOpravneni(int id)
    {
    }

    public Fenix2UsrOpravneni(DataRow dR)
    {
      FillObject(dR);
    }

    /// <summary>
    /// Null id_apl and id_oprav_subj become 0. allow and use_condition are read with .Value, so a
    /// row where either converts to no value throws InvalidOperationException. id_oprav is not
    /// read, so IdOprav keeps 0.
    /// </summary>
    private void FillObject(DataRow dR)
    {
      _idApl = DAKonverze.ToInt32(dR["id_apl"]).GetValueOrDefault();
      _uidOprav = DAKonverze.ToGUID(dR["uid_oprav"]);
      _allow = DAKonverze.ToBoolean(dR["allow"]).Value;
      _useCondition = DAKonverze.ToBoolean(dR["use_condition"]).Value;
      _idOpravSubj = DAKonverze.ToInt32(dR["id_oprav_subj"]).GetValueOrDefault();

      _prvotniNaplneni = true;
    }

    public int IdOprav
    {
      get
      {
        return _idOprav;
      }
    }

    public int IdApl
    {
      get
      {
        return _idApl;
      }
      set
      {
        _idApl = value;
      }
    }

    public Guid? UidOprav
    {
      get
      {
        return _uidOprav;
      }
      set
      {
        _uidOprav = value;
      }
    }

    public bool Allow
    {
      get
      {
        return _allow;
      }
      set
      {
        _allow = value;
      }
    }

    public bool UseCondition
    {
      get
      {
        return _useCondition;
      }
      set
      {
        _useCondition = value;
      }
    }

    public int IdOpravSubj
    {
      get
      {
        return _idOpravSubj;
      }
      set
      {
        _idOpravSubj = value;
      }
    }
  }
}
