' Brings the connector's SQL Server database up to the schema the connector needs, over one OLE DB
' connection. Each table, column and trigger is checked first and created only when it is missing,
' so the method can run against both new and older databases. Helper tables map local ids to
' external ids, or act as change queues. Triggers on the source tables fill those queues with the
' changed id, the current time and typ 0, removing any earlier row for the same id first. A
' separate guard warns the user when the library has not been initialized.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb

Partial Public Class Connector

#Region "Db naplneni (migrace)"
  ''' <summary>
  ''' Statements run one by one through VykonejPrikaz on the same open connection, in the order
  ''' written. Each table is created before its indexes, and each ALTER block comes after the CREATE
  ''' block for its table, so a new database and an older one both end with the same columns.
  ''' </summary>
  Private Sub OveritPripravitDatabazi()

    ' The Using block disposes the connection when the method leaves, including when a statement
    ' throws part way through.
    Using cn As New OleDbConnection(ConnectionKeeper.ConnString)

      cn.Open()

      Dim sql As String = ""

      ' The queue table and its trigger are created together. If heg_eksub_changed already exists,
      ' the trigger is left as it is, even if it differs from the text below.
      If Not SpojeniDb.ExistujeTabulka("heg_eksub_changed", cn) Then
        sql = "CREATE TABLE heg_eksub_changed (id int NOT NULL, cas datetime NOT NULL, typ smallint NOT NULL)"
        VykonejPrikaz(sql, cn)

        ' Dropping any trigger of the same name first stops CREATE TRIGGER from failing when the
        ' trigger exists but the queue table does not.
        sql = "IF EXISTS (SELECT name FROM sysobjects WHERE name = 'trgZmenaEksub' AND type = 'TR') BEGIN DROP TRIGGER trgZmenaEksub END"
        VykonejPrikaz(sql, cn)

        ' For each inserted or updated kdf_ekosub row, any queued row with the same ek_sub is
        ' deleted and a fresh one is inserted. So the queue keeps one row per id with the latest
        ' time. For example, two updates of ek_sub 42 leave one row, id 42, stamped with the time
        ' of the second update.
        sql = "CREATE TRIGGER trgZmenaEksub ON kdf_ekosub AFTER INSERT, UPDATE AS "
        sql = sql & " BEGIN SET NOCOUNT ON; " _
            & "DELETE heg_eksub_changed FROM heg_eksub_changed, inserted " _
            & " WHERE heg_eksub_changed.id=inserted.ek_sub ; " _
            & "INSERT heg_eksub_changed (id, cas, typ) SELECT ek_sub, GETDATE(), 0 FROM inserted " _
            & "END"
        VykonejPrikaz(sql, cn)
      End If

      ' The log key is an identity column. The non-unique indexes on date, type and user support
      ' filtering the log by those columns.
      If Not SpojeniDb.ExistujeTabulka("heg_log", cn) Then
        sql = "CREATE TABLE heg_log(id_heg_log int IDENTITY(1,1) NOT NULL, datum datetime NOT NULL, uzivatel varchar(30) NOT NULL,pocitac varchar(30) NOT NULL, typ smallint NOT NULL, udalost text NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE CLUSTERED INDEX IX_heg_log ON heg_log (id_heg_log ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_log_datum ON heg_log (datum ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_log_typ ON heg_log (typ ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_log_uzivatel ON heg_log (uzivatel ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' This is a mapping table from a local id to an external id. The clustered index on the
      ' local id is not unique, but the unique index on the external id lets each external id map
      ' to at most one local row. heg_dic, heg_adresa and heg_kontaktni_osoba below follow the
      ' same pattern.
      If Not SpojeniDb.ExistujeTabulka("heg_bankovni_spojeni", cn) Then
        sql = "CREATE TABLE heg_bankovni_spojeni(id_ucet int NOT NULL,bankovni_spojeni_ext int NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE CLUSTERED INDEX IX_heg_bankovni_spojeni_ucet ON heg_bankovni_spojeni (id_ucet ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE INDEX IX_heg_bankovni_spojeni_bs ON heg_bankovni_spojeni (bankovni_spojeni_ext ASC)"
        VykonejPrikaz(sql, cn)
      End If

      If Not SpojeniDb.ExistujeTabulka("heg_dic", cn) Then
        sql = "CREATE TABLE heg_dic(id_eksub int NOT NULL,dic_ext int NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE CLUSTERED INDEX IX_heg_dic ON heg_dic (id_eksub ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE INDEX IX_heg_dic_ext ON heg_dic (dic_ext ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' The adresa_vazba_ext column is not created here. The separate check further down adds it,
      ' both to this new table and to older copies of it.
      If Not SpojeniDb.ExistujeTabulka("heg_adresa", cn) Then
        sql = "CREATE TABLE heg_adresa(" _
            & "id_adresa int NOT NULL,adresa_ext int NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE CLUSTERED INDEX IX_heg_adresa ON heg_adresa (id_adresa ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE INDEX IX_heg_adresa_ext ON heg_adresa (adresa_ext ASC)"
        VykonejPrikaz(sql, cn)
      End If

      If Not SpojeniDb.ExistujeTabulka("heg_kontaktni_osoba", cn) Then
        sql = "CREATE TABLE heg_kontaktni_osoba(id_kontaktni_osoba int NOT NULL,kontaktni_osoba_ext int NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE CLUSTERED INDEX IX_heg_kontaktni_osoba ON heg_kontaktni_osoba (id_kontaktni_osoba ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE INDEX IX_heg_kontaktni_osoba_ext ON heg_kontaktni_osoba (kontaktni_osoba_ext ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' In the payment calendar header, only stav, fx_stav, fx_doklad, cislo_subjektu and the two
      ' smlouva columns are NOT NULL. Every other column is nullable. The embedded vbTab
      ' characters are just whitespace to SQL Server.
      If Not SpojeniDb.ExistujeTabulka("heg_platebni_kalendar_hlavicka", cn) Then
        sql = "CREATE TABLE heg_platebni_kalendar_hlavicka(cislo_subjektu int NOT NULL, " _
            & "reference_subjektu varchar(30) NULL, " _
            & "cena_celkem money NULL," _
            & "cena_celkem_mena money NULL, " _
            & "sazba1 smallmoney NULL, " _
            & "zaklad1 money NULL, " _
            & "dan1 money NULL, " _
            & "sazba2 smallmoney NULL, " _
            & "zaklad2 money NULL," _
            & vbTab & "dan2 money NULL," _
            & "sazba3 smallmoney NULL, " _
            & "zaklad3 money NULL, " _
            & "dan3 money NULL, " _
            & "kod_meny varchar(3) NULL, " _
            & "jednotka_kursu int NULL, " _
            & "kurs numeric(9, 4) NULL, " _
            & "datum_kurzu smalldatetime NULL, " _
            & "smer char(1) NULL, " _
            & "typ_uhrady char(1) NULL, " _
            & "variabilni_symbol varchar(20) NULL, " _
            & "konstantni_symbol varchar(10) NULL, " _
            & "specificky_symbol varchar(10) NULL, " _
            & "cislo_bankovni_spojeni int NULL, " _
            & "cislo_ban_spoj_vlastni_pp int NULL, " _
            & "zaokrouhleni_celkem money NULL, " _
            & "zaokrouhleni_celkem_mena money NULL, " _
            & "stav_pp smallint NULL, " _
            & "financni_plneni int NULL, " _
            & "druh_platby char(1) NULL, " _
            & "cislo_splatky smallint NULL," _
            & "datum_splatnosti smalldatetime NULL, " _
            & "uhrazeno money NULL, " _
            & "uhrazeno_mena money NULL, " _
            & "zbyva_uhradit money NULL, " _
            & "zbyva_uhradit_mena money NULL, " _
            & "castka_pp money NULL, " _
            & "castka_pp_mena money NULL, " _
            & "organizace int NULL, " _
            & "uctovat char(1) NULL, " _
            & "stav char(1) NOT NULL, " _
            & "datum_stornovani smalldatetime NULL,stornoval int NULL, datum_porizeni smalldatetime NULL, datum_duzp smalldatetime NULL," _
            & vbTab & "zaklad4 money NULL," & vbTab & "sazba4 money NULL, dan4 money NULL,expozitura int NULL, samovymereni char(1) NULL, " _
            & "fx_stav smallint NOT NULL, " _
            & "fx_doklad int NOT NULL," _
            & "organizace_nazev varchar(100) NULL, " _
            & "organizace_ico varchar(15) NULL, " _
            & "smlouva_cislo_subjektu int NOT NULL, smlouva_reference varchar(30) NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE CLUSTERED INDEX IX_heg_platebni_kalendar_hlavicka_fx_subjekt ON heg_platebni_kalendar_hlavicka (cislo_subjektu  ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_platebni_kalendar_hlavicka_fx_stav ON heg_platebni_kalendar_hlavicka (fx_stav  ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_platebni_kalendar_hlavicka_splatnost ON heg_platebni_kalendar_hlavicka (datum_splatnosti  ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_platebni_kalendar_hlavicka_smlouva_cislo ON heg_platebni_kalendar_hlavicka (smlouva_cislo_subjektu  ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_platebni_kalendar_hlavicka_smlouva_ref ON heg_platebni_kalendar_hlavicka (smlouva_reference  ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' No unique index is created here, so one subject or object may have any number of item
      ' rows.
      If Not SpojeniDb.ExistujeTabulka("heg_financni_plneni_polozka", cn) Then
        sql = "CREATE TABLE heg_financni_plneni_polozka (cislo_subjektu int NOT NULL, cislo_objektu int NOT NULL, " _
            & "cislo_radky int NULL,nazev varchar (60) NULL, pocet numeric (19, 6) NULL, cena_jedn money NULL, " _
            & "cena_zaklad money NULL, cena_zaklad_mena money NULL, sazba_dph smallmoney NULL, dph_celkem money NULL," _
            & vbTab & "dph_celkem_mena money NULL," _
            & vbTab & "jednotka int NULL, jednotka_zkratka varchar(10) NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_financni_plneni_polozka_objekt ON heg_financni_plneni_polozka (cislo_objektu ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_financni_plneni_polozka_subjekt ON heg_financni_plneni_polozka (cislo_subjektu ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' Only the limit column is tested. When it is missing, the single ALTER adds both limit and
      ' blok_sml, so the two columns are assumed to always appear together. On a new database the
      ' table above is created without them, and this block adds them straight away.
      If Not DbVal.ExistujeSloupecVTabulce("heg_financni_plneni_polozka", "limit", cn) Then
        sql = "ALTER TABLE heg_financni_plneni_polozka ADD limit INT NULL, blok_sml DECIMAL(13,2)"
        VykonejPrikaz(sql, cn)
      End If

      ' The unique clustered index on id_uhrada lets each payment be linked to at most one Fenix
      ' document. A document may have many payments.
      If Not SpojeniDb.ExistujeTabulka("heg_uhrada_doklad", cn) Then
        sql = "CREATE TABLE heg_uhrada_doklad (id_uhrada int NOT NULL, id_doklad_fx int NOT NULL, uloha_fx smallint NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE CLUSTERED INDEX IX_heg_uhrada_doklad_uhrada ON heg_uhrada_doklad (id_uhrada ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_uhrada_doklad_doklad ON heg_uhrada_doklad (id_doklad_fx ASC)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE NONCLUSTERED INDEX IX_heg_uhrada_doklad_uloha ON heg_uhrada_doklad (uloha_fx ASC)"
        VykonejPrikaz(sql, cn)
      End If

      ' This ALTER runs after the heg_adresa block, so the column exists whether the table was
      ' just created or was already present.
      If Not DbVal.ExistujeSloupecVTabulce("heg_adresa", "adresa_vazba_ext", cn) Then
        sql = "ALTER TABLE heg_adresa ADD adresa_vazba_ext INT NULL"
        VykonejPrikaz(sql, cn)
      End If

      ' The unique index on id relies on the triggers deleting an id's queued row before inserting
      ' it again. An insert of an id that is already queued would be rejected.
      If Not SpojeniDb.ExistujeTabulka("heg_pohl_changed", cn) Then
        sql = "CREATE TABLE heg_pohl_changed (id int NOT NULL, cas datetime NOT NULL, typ smallint NOT NULL)"
        VykonejPrikaz(sql, cn)
        sql = "CREATE UNIQUE INDEX pkid_pohl_changed ON heg_pohl_changed (id)"
        VykonejPrikaz(sql, cn)
      End If

      If Not SpojeniDb.ExistujeTabulka("heg_dluznik_changed", cn) Then
        sql = "CREATE TABLE heg_dluznik_changed (id int NOT NULL, cas datetime NOT NULL, typ smallint NOT NULL)"
        VykonejPrikaz(sql, cn)

        sql = "CREATE UNIQUE INDEX pkid_dluz_changed ON heg_dluznik_changed (id)"
        VykonejPrikaz(sql, cn)
      End If

      ' The triggers on Fenix tables are created only when their source table exists. IF NOT
      ' EXISTS leaves an existing trigger untouched, so changing the text here does not update an
      ' installed trigger. CREATE TRIGGER must be the first statement in its batch, so it is
      ' wrapped in exec. The body therefore must not contain unescaped single quotes. The trigger
      ' requeues the debtor only when at least one of its receivables has a type with synchroheg =
      ' 1.
      If SpojeniDb.ExistujeTabulka("poh_adr_dluznik", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgZmenaPohDluznikAdr' AND type = 'TR') " _
            & " BEGIN exec('  CREATE TRIGGER trgZmenaPohDluznikAdr ON poh_adr_dluznik  AFTER INSERT, UPDATE AS  " _
            & " BEGIN SET NOCOUNT ON;  " _
            & " DECLARE @dluznik INTEGER = 0  " _
            & " DECLARE @synchro SMALLINT = 0  " _
            & " SELECT @dluznik=b.dluznik  FROM deleted b  " _
            & " SELECT @synchro=(SELECT TOP 1 ISNULL(synchroheg,0) FROM poh_typpoh t  " _
            & " JOIN [fenix].[poh_pohl] k " _
            & " ON k.typ_pohl  = t.typ_pohl  " _
            & "  JOIN [fenix].[poh_dluznik] d " _
            & " ON d.dluznik   = k.dluznik  " _
            & "  WHERE d.dluznik = @dluznik AND  " _
            & "  t.synchroheg = 1); " _
            & "  IF (@synchro = 1) " _
            & "  BEGIN   " _
            & "  DELETE heg_dluznik_changed FROM heg_dluznik_changed, inserted " _
            & " WHERE heg_dluznik_changed.id=inserted.dluznik ; " _
            & "   INSERT heg_dluznik_changed (id, cas, typ) SELECT dluznik, GETDATE(), 0 FROM inserted; " _
            & "  END " _
            & " END') END"

        VykonejPrikaz(sql, cn)
      End If

      ' The receivable type is taken from deleted, or from inserted when deleted is empty, as it
      ' is for an insert. The rest runs only when that type has synchroheg = 1. An update requeues
      ' the receivable only when stav_pohl actually changed, for example 100.00 to 80.00; an
      ' update touching other columns does nothing. An insert queues the receivable and requeues
      ' its debtor. A delete removes the receivable from the queue.
      If SpojeniDb.ExistujeTabulka("poh_pohl", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgZmenaPohCelkCastkaZbyva' AND type = 'TR') " _
            & " BEGIN exec('  CREATE TRIGGER trgZmenaPohCelkCastkaZbyva ON poh_pohl " _
            & " AFTER UPDATE, INSERT, DELETE AS " _
            & " BEGIN SET NOCOUNT ON; " _
            & "  DECLARE @typpohl INTEGER = 0 " _
            & "  DECLARE @synchro SMALLINT = 0 " _
            & "  SELECT @typpohl=b.typ_pohl FROM deleted b " _
            & "  IF NOT EXISTS(SELECT * FROM DELETED) SELECT @typpohl=a.typ_pohl FROM inserted a " _
            & "  SELECT @synchro=(SELECT ISNULL(synchroheg,0) FROM poh_typpoh WHERE typ_pohl = @typpohl); " _
            & "  IF (@synchro = 1) " _
            & "   BEGIN " _
            & "    IF EXISTS(SELECT * FROM INSERTED)  AND EXISTS(SELECT * FROM DELETED) " _
            & "     BEGIN " _
            & "      IF UPDATE (stav_pohl)  " _
            & "       BEGIN " _
            & "        DECLARE @nOldValue decimal(14,2),@nNewValue decimal(14,2) " _
            & "        SELECT @nOldValue=b.stav_pohl, @nNewValue=a.stav_pohl FROM inserted a, deleted b " _
            & "        IF @nNewValue <> @nOldValue " _
            & "         BEGIN " _
            & "          DELETE heg_pohl_changed FROM heg_pohl_changed, inserted " _
            & " WHERE heg_pohl_changed.id=inserted.pohl; " _
            & "          INSERT heg_pohl_changed (id, cas, typ) SELECT pohl, GETDATE(), 0 FROM inserted; " _
            & "         END " _
            & "       END " _
            & "     END " _
            & "    ELSE IF EXISTS(SELECT * FROM INSERTED)  AND NOT EXISTS(SELECT * FROM DELETED) " _
            & "     BEGIN " _
            & "      INSERT heg_pohl_changed (id, cas, typ) SELECT pohl, GETDATE(), 0 FROM inserted; " _
            & "      DELETE heg_dluznik_changed FROM heg_dluznik_changed, inserted " _
            & " WHERE heg_dluznik_changed.id=inserted.dluznik " _
            & "      INSERT heg_dluznik_changed (id, cas, typ) SELECT dluznik, GETDATE(), 0 FROM inserted " _
            & "      END " _
            & "    ELSE IF EXISTS(SELECT * FROM DELETED) AND NOT EXISTS(SELECT * FROM INSERTED) " _
            & "     BEGIN " _
            & "      DELETE heg_pohl_changed FROM heg_pohl_changed, deleted " _
            & " WHERE heg_pohl_changed.id=deleted.pohl; " _
            & "     END " _
            & "   END " _
            & " END') END"
        VykonejPrikaz(sql, cn)
      End If

      ' This follows the same rule as the address trigger above. A debtor is requeued only when
      ' one of its receivables belongs to a type with synchroheg = 1.
      If SpojeniDb.ExistujeTabulka("poh_dluznik", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgZmenaPohDluznik' AND type = 'TR') " _
            & " BEGIN exec('  CREATE TRIGGER trgZmenaPohDluznik ON poh_dluznik AFTER INSERT, UPDATE AS " _
            & " BEGIN SET NOCOUNT ON;  " _
            & " DECLARE @dluznik INTEGER = 0  " _
            & " DECLARE @synchro SMALLINT = 0  " _
            & " SELECT @dluznik=b.dluznik  FROM deleted b  " _
            & " SELECT @synchro=(SELECT TOP 1 ISNULL(synchroheg,0) FROM poh_typpoh t   " _
            & " JOIN [fenix].[poh_pohl] k " _
            & " ON k.typ_pohl = t.typ_pohl  " _
            & "  JOIN [fenix].[poh_dluznik] d " _
            & " ON d.dluznik = k.dluznik  " _
            & "  WHERE d.dluznik = @dluznik AND t.synchroheg = 1);  " _
            & "  IF (@synchro = 1)  " _
            & "   BEGIN   " _
            & "   DELETE heg_dluznik_changed FROM heg_dluznik_changed, inserted " _
            & " WHERE heg_dluznik_changed.id=inserted.dluznik ; " _
            & "      INSERT heg_dluznik_changed (id, cas, typ) SELECT dluznik, GETDATE(), 0 FROM inserted   " _
            & "  END " _
            & " END') END"
        VykonejPrikaz(sql, cn)
      End If

      ' After an installment is deleted, its row in poh_splat_heg is kept but its id is negated
      ' when it was flagged splatkaheg = 1. For example, splatka 15 becomes -15, so it no longer
      ' matches the positive id.
      If SpojeniDb.ExistujeTabulka("poh_splat", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgVymazaniSplatky' AND type = 'TR') " _
            & " BEGIN exec('  CREATE TRIGGER trgVymazaniSplatky ON poh_splat AFTER DELETE AS " _
            & " BEGIN SET NOCOUNT ON; " _
            & "  DECLARE @splatka INTEGER = 0 " _
            & "  DECLARE @synchro INTEGER = 0 " _
            & "  SELECT @splatka=b.splatka FROM deleted b " _
            & "  SELECT @synchro=(SELECT ISNULL(splatkaheg,0) FROM poh_splat_heg  WHERE splatka = @splatka);  " _
            & "  IF (@synchro = 1)  " _
            & "   BEGIN  " _
            & "    UPDATE poh_splat_heg SET splatka = splatka * (-1) WHERE splatka = @splatka  " _
            & "   END " _
            & " END') END"
        VykonejPrikaz(sql, cn)
      End If

      ' This mirrors the installment trigger for payments: a flagged ocplat id in poh_ocplat_heg
      ' is negated, for example 8 becomes -8.
      If SpojeniDb.ExistujeTabulka("poh_ocplat", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgVymazaniOcPlatby' AND type = 'TR') " _
            & " BEGIN exec('  CREATE TRIGGER trgVymazaniOcPlatby ON poh_ocplat AFTER DELETE AS " _
            & " BEGIN SET NOCOUNT ON; " _
            & "  DECLARE @ocplat INTEGER = 0 " _
            & "  DECLARE @synchro INTEGER = 0 " _
            & "  SELECT @ocplat=b.ocplat FROM deleted b " _
            & "  SELECT @synchro=(SELECT ISNULL(ocplatheg,0) FROM poh_ocplat_heg  WHERE ocplat = @ocplat);  " _
            & "  IF (@synchro = 1)  " _
            & "   BEGIN  " _
            & "    UPDATE poh_ocplat_heg SET ocplat = ocplat * (-1) WHERE ocplat = @ocplat  " _
            & "   END " _
            & " END') END"
        VykonejPrikaz(sql, cn)
      End If

      ' On a new pairing of an installment with a payment, the receivable is found through
      ' poh_ocplat. It is requeued when the installment has a positive splatkaheg. On removal of a
      ' pairing, the matching poh_parovani_heg row is also negated before the requeue. The
      ' parovaniheg > 0 test keeps a second run from flipping a value such as 7, already set to
      ' -7, back to 7.
      If SpojeniDb.ExistujeTabulka("poh_as_splat_ocplat", cn) Then
        sql = "IF NOT EXISTS (SELECT name FROM sysobjects WHERE name = 'trgParovaniSplatky' AND type = 'TR') " _
            & "BEGIN exec(' CREATE TRIGGER trgParovaniSplatky ON poh_as_splat_ocplat " _
            & "AFTER INSERT, DELETE AS " _
            & "BEGIN SET NOCOUNT ON; " _
            & "DECLARE @splatka INTEGER = 0 " _
            & "DECLARE @ocplat INTEGER = 0 " _
            & "DECLARE @synchro INTEGER = 0 " _
            & "DECLARE @pohl INTEGER = 0 " _
            & "BEGIN " _
            & "If EXISTS(SELECT * FROM INSERTED)  AND NOT EXISTS(SELECT * FROM DELETED)  " _
            & " BEGIN " _
            & "Select @splatka=b.splatka_id FROM inserted b; " _
            & "Select @ocplat=b.ocplat_id  FROM inserted b; " _
            & "Select @synchro= (SELECT ISNULL(splatkaheg,0) FROM poh_splat_heg  WHERE splatka = @splatka); " _
            & "Select @pohl = (SELECT ISNULL(pohl,0) FROM poh_pohl WHERE  pohl in (select pohl from poh_ocplat where ocplat = @ocplat)); " _
            & "If @synchro > 0 " _
            & "BEGIN " _
            & "DELETE heg_pohl_changed FROM heg_pohl_changed  WHERE heg_pohl_changed.id=@pohl; " _
            & "INSERT INTO heg_pohl_changed  VALUES (@pohl, GETDATE(), 0) ; End End Else If  " _
            & "  EXISTS(SELECT * FROM DELETED) AND NOT EXISTS(SELECT * FROM INSERTED) " _
            & "BEGIN " _
            & "Select @splatka=b.splatka_id FROM deleted b; " _
            & "Select @ocplat=b.ocplat_id  FROM deleted b; " _
            & "Select @synchro= (SELECT ISNULL(splatkaheg,0) FROM poh_splat_heg  WHERE splatka = @splatka); " _
            & "Select @pohl = (SELECT ISNULL(pohl,0) FROM poh_pohl WHERE  pohl in (select pohl from poh_ocplat where ocplat = @ocplat)); " _
            & "If @synchro > 0 " _
            & "BEGIN " _
            & "UPDATE poh_parovani_heg SET parovaniheg  = parovaniheg * (-1) WHERE splatka = @splatka AND ocplat = @ocplat AND parovaniheg > 0; " _
            & "DELETE heg_pohl_changed FROM heg_pohl_changed  WHERE heg_pohl_changed.id=@pohl; " _
            & "INSERT INTO heg_pohl_changed  VALUES (@pohl, GETDATE(), 0); End End End End ') END"

        VykonejPrikaz(sql, cn)
      End If

      ' Both indexes are unique. Each id_heg_sml_poradace value can appear only once, and so can
      ' each ico value; SQL Server also allows only one NULL ico under a unique index.
      If Not SpojeniDb.ExistujeTabulka("heg_sml_poradace ", cn) Then
        sql = "CREATE TABLE heg_sml_poradace (poradac int NOT NULL, typ_smlouvy int NULL, " _
            & "ico int NULL, id_heg_sml_poradace int NOT NULL, login_zmeny char(20) NULL, datum_zmeny datetime NULL)"
        VykonejPrikaz(sql, cn)

        sql = "CREATE UNIQUE INDEX PK_heg_sml_poradace_1 ON heg_sml_poradace (ico)"
        VykonejPrikaz(sql, cn)

        sql = "CREATE UNIQUE INDEX PK_heg_sml_poradace_2 ON heg_sml_poradace (id_heg_sml_poradace)"
        VykonejPrikaz(sql, cn)

      End If

      ' The connection is closed explicitly after the last statement. The Using block would
      ' dispose it in any case.
      cn.Close()

    End Using

  End Sub
#End Region

#Region "Spolecne"
  ''' <summary>
  ''' Returns the negation of Initialized. The critical message box appears only in the
  ''' not-initialized case, so a True result means the user has already been told that Initialize()
  ''' was not called or did not succeed.
  ''' </summary>
  Private Function IsNotInitialized() As Boolean
    If Not Initialized Then
      MsgBox("Knihovna nebyla správně inicilizována" & vbNewLine & _
             "(Nebyla volána metoda Initialize() nebo tato metoda skončila neúspěšně", _
             MsgBoxStyle.Critical, "Pozor")
    End If
    Return Not Initialized
  End Function
#End Region

End Class
