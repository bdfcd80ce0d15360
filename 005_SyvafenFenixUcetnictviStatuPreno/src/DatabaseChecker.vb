' Brings a database's schema up to the layout the client expects by probing for tables and columns
' and running DDL for whatever is missing. OveritUpravitStruktury stores the connection info in
' the shared field ci, then walks a fixed sequence of checks. Each check calls ExistujeTabulka or
' ExistujeSloupecVTabulce and, when the object is absent, passes statements from the DDL
' properties to VykonejSkript. The DDL properties read ci.Provider to choose SQL Server text or
' the other dialect's text, so they are only usable after ci has been set. The probes and
' VykonejSkript each open their own connection from ConnectionKeeper.ConnString, so ci selects
' only the dialect, not the target database.
Imports Syvafen.Fenix.SpolecneKlient
Imports System.Data.OleDb
Public Class DatabaseChecker
    ''' <summary>
    ''' Set only by OveritUpravitStruktury; every provider-dependent DDL property dereferences it,
    ''' so reading one of them before that method has run fails on a null reference.
    ''' </summary>
    Private Shared ci As SpojeniDb.ConnectionInfo
    'DDLs
    Private Shared TBL_INBOX_ZPRAVA_STAV_IX2 As String = "CREATE INDEX IX_usp_inb_zpr_stav_idob ON usp_inbox_zprava_stav (id_obalka ASC)"
    ''' <summary>
    ''' Non-unique index on the parent key id_inbox_zprava_stav, so the detail rows of one status
    ''' record can be found without a scan.
    ''' </summary>
    Private Shared TBL_INBOX_ZPRAVA_DETAIL_IX2 As String = "CREATE INDEX IX_usp_inb_zpr_st_det_zprid ON usp_inbox_zprava_stav_detail(id_inbox_zprava_stav ASC)"
    ''' <summary>
    ''' Private so the class cannot be instantiated; all state and members are shared.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Runs the checks strictly in the order written, each opening fresh connections, with no
    ''' surrounding transaction. A failing script throws out of VykonejSkript and stops the
    ''' remaining steps; statements already executed stay applied, and a later run skips any block
    ''' whose guard object now exists. Because every step is guarded, a second run over an
    ''' up-to-date database executes no DDL.
    ''' </summary>
    Public Shared Sub OveritUpravitStruktury(ByVal ConnInfo As SpojeniDb.ConnectionInfo)
        ci = ConnInfo
        ' The table and both of its indexes are created together only when the table is absent; an
        ' existing table is left as it is, whatever indexes it has.
        If Not ExistujeTabulka("usp_inbox_zprava_stav") Then
            VykonejSkript(TBL_INBOX_ZPRAVA_STAV)
            VykonejSkript(TBL_INBOX_ZPRAVA_STAV_IX1)
            VykonejSkript(TBL_INBOX_ZPRAVA_STAV_IX2)
        End If
        ' Must run before the column check below: on a fresh database this creates the detail
        ' table with id_inbox_zprava_stav, so that check then returns True and no drop happens.
        If Not ExistujeTabulka("usp_inbox_zprava_stav_detail") Then
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL)
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL_IX1)
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL_IX2)
        End If
        ' Handles a detail table that exists without the parent key column. It is dropped and
        ' rebuilt with both indexes, so any rows it held are discarded. Example: an older table
        ' holding 10 rows without the column ends up empty with the current layout.
        If Not ExistujeSloupecVTabulce("usp_inbox_zprava_stav_detail", "id_inbox_zprava_stav") Then
            VykonejSkript(DROP_INBOX_ZPRAVA_DETAIL)
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL)
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL_IX1)
            VykonejSkript(TBL_INBOX_ZPRAVA_DETAIL_IX2)
        End If
        ' Adds a nullable column, so existing usp_zprava rows simply get NULL there.
        If Not ExistujeSloupecVTabulce("usp_zprava", "typ_castky_vykazu") Then
            VykonejSkript(ALTER_ZPRAVA_ADD_TYPCASTKY)
        End If
        'usp_obalka.stav
        If Not ExistujeSloupecVTabulce("usp_obalka", "stav") Then
            ' Nullable smallint (number(5,0) in the other dialect), so existing envelope rows are
            ' not touched.
            VykonejSkript(ALTER_OBALKA_ADD_STAV)
        End If
        ' Missing table: create it. Table present but without tran_id: drop it and recreate it
        ' through the same Uprav695 path, which discards its rows. A table already containing
        ' tran_id is left unchanged.
        If Not ExistujeTabulka("usp_prenos") Then
            Uprav695()
        ElseIf Not ExistujeSloupecVTabulce("usp_prenos", "tran_id") Then
            'Pokud broker vratil tran_id jako GUID (tabulka usp_prenos je vytvorena v dobe testovani v TCC, kdy broker vracel GUID) pak by se ted nemigrovala tabulka usp_prenos v zakaznicke DB ale prebrisnula by se broker DB
            VykonejSkript("DROP TABLE usp_prenos")
            ' After the drop this recreates the table, including the tran_id column, so the next
            ' run takes neither branch.
            Uprav695()
        End If
        'cerifikaty
        If Not ExistujeTabulka("usp_certifikat") Then
            ' Order matters: the table must exist before its id and klic indexes can be created.
            VykonejSkript(TBL_CERTIFIKAT)
            VykonejSkript(TBL_CERTIFIKAT_IX_ID)
            VykonejSkript(TBL_CERTIFIKAT_IX_KLIC)
        End If
        'risre prenso
        If Not ExistujeSloupecVTabulce("usp_zodpovedna_osoba", "login_risre") Then
            ' Nullable column, so existing rows of usp_zodpovedna_osoba keep working with NULL
            ' logins.
            VykonejSkript(COL_LOGIN_RISRE_ZO)
        End If
        If Not ExistujeTabulka("usp_risre_davka") Then
            ' Creates the batch header table and its unique id index; items live in
            ' usp_risre_davka_polozka, checked separately next.
            VykonejSkript(TBL_RISRE_DAVKA)
            VykonejSkript(TBL_RISRE_DAVKA_IX_ID)
        End If
        If Not ExistujeTabulka("usp_risre_davka_polozka") Then
            ' Checked independently of the header table, so either can be created on its own if
            ' only one is missing.
            VykonejSkript(TBL_RISRE_DAVKA_POLOZKA)
            VykonejSkript(TBL_RISRE_DAVKA_POLOZKA_IX)
        End If
        ' Only ico is probed, but the script adds both ico and doklad_ris; if ico exists,
        ' doklad_ris is assumed present as well. If uc_doklad_ris itself is missing, the probe
        ' also returns False and the ALTER then throws.
        If Not ExistujeSloupecVTabulce("uc_doklad_ris", "ico") Then
            VykonejSkript(TBL_UC_DOKLAD_RIS)
        End If
        'doplneni datumu preuctovani cash-flow dokladu
        If Not ExistujeSloupecVTabulce("uc_doklad_ris", "datum_preuctovani") Then
            ' Must come after the ico step above, because the UPDATE below writes ico as well as
            ' datum_preuctovani.
            VykonejSkript(TBL_UC_DOKLAD_RIS_DATPRE)
            ' Only the SQL Server dialect backfills existing rows, using its UPDATE ... FROM join
            ' on doklad; with other providers the new column stays NULL in existing rows.
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                'impicitn8 zajisteni vyplneni ico a datumu preuctovani - v dalsi metode se provede nulovou davku k doplneni financniho mista na davce
                VykonejSkript("UPDATE uc_doklad_ris SET ico = d.ico, datum_preuctovani = d.dat_dokl FROM uc_doklad d WHERE d.doklad = uc_doklad_ris.doklad")
            End If
        End If
        'Zadanky pkz
        If Not ExistujeTabulka("usp_zadanka_pkz") Then
            ' Table, then its id index, then the unique (ico, zadanka_identifikace) index.
            VykonejSkript(TBL_ZADANKA_PKZ)
            VykonejSkript(TBL_ZADANKA_PKZ_IX_ID)
            VykonejSkript(TBL_ZADANKA_PKZ_IX_IDENTIFIKACE)
        End If
        If Not ExistujeTabulka("usp_inbox_zprava_zadanka") Then
            ' Rows here carry id_zadanka; this step does not depend on usp_zadanka_pkz existing,
            ' since no foreign key is declared.
            VykonejSkript(TBL_INBOX_ZPRAVA_ZADANKA)
            VykonejSkript(TBL_INBOX_ZPRAVA_ZADANKA_IX_ID)
            VykonejSkript(TBL_INBOX_ZPRAVA_ZADANKA_IX_ZADANKA)
        End If
        If Not ExistujeTabulka("usp_davka_banka_ucet_vlastnik") Then
            ' Creates the table with a unique index on id_davka and a second unique index on
            ' id_davka_ext.
            VykonejSkript(TBL_DAVKA_BANKA_UCET_VLASTNIK)
            VykonejSkript(TBL_DAVKA_BANKA_UCET_VLASTNIK_IX_ID)
            VykonejSkript(TBL_DAVKA_BANKA_UCET_VLASTNIK_IX_ID_EXT)
        End If
        If Not ExistujeTabulka("usp_zo_personal_codes") Then
            ' Creates the table and its unique index on id_zodpovedna_osoba, which allows at most
            ' one stored row per person.
            VykonejSkript(TBL_ZO_PERSONAL_CODES)
            VykonejSkript(TBL_ZO_PERSONAL_CODES_PK)
        End If
        ' Probes only rzam_rok, but the script adds rzam_rok and rzam_obdobi together.
        If Not ExistujeSloupecVTabulce("uc_prip_rop_ris", "rzam_rok") Then
            VykonejSkript(TBL_UC_PRIP_ROP_RIS)
        End If
        If Not ExistujeTabulka("usp_zo_certifikat") Then
            ' Last step of the sequence; table first, then its unique person index and the lookup
            ' index on id_certifikat.
            VykonejSkript(TBL_ZO_CERTIFIKAT)
            VykonejSkript(TBL_ZO_CERTIFIKAT_PK)
            VykonejSkript(TBL_ZO_CERTIFIKAT_IX_ID)
        End If
    End Sub

    ''' <summary>
    ''' Builds usp_prenos and its five indexes; shared by the "table missing" and "table recreated"
    ''' branches so both end with the same layout. The CREATE TABLE must run first or every index
    ''' statement fails.
    ''' </summary>
    Private Shared Sub Uprav695()
        VykonejSkript(TBL_PRENOSY)
        VykonejSkript(TBL_PRENOSY_IX_ID)
        VykonejSkript(TBL_PRENOSY_IX_DATUM)
        VykonejSkript(TBL_PRENOSY_IX_ICO)
        VykonejSkript(TBL_PRENOSY_IX_OBDOBI)
        VykonejSkript(TBL_PRENOSY_IX_VYSLEDEK)
    End Sub

    ''' <summary>
    ''' Only reports whether uc_oper_zaznam_hlavicka can be queried; it never creates the table and
    ''' does not read ci, so it can be called before OveritUpravitStruktury.
    ''' </summary>
    Public Shared Function LzeOperativniZaznamy() As Boolean
        Return ExistujeTabulka("uc_oper_zaznam_hlavicka")
    End Function

    ''' <summary>
    ''' The two texts differ only in the type of datum_vytvoreni: datetime for SQL Server, timestamp
    ''' otherwise.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_STAV
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_inbox_zprava_stav (id_inbox_zprava_stav int NOT NULL, id_obalka int NOT NULL, zprava_stav_id char (36) NOT NULL, stav_id varchar (10) NOT NULL, stav_nazev varchar (255) NOT NULL, stav_popis varchar (255) NOT NULL, stav_typ varchar (10) NOT NULL, ref_id_prenosu char (36) NULL, datum_vytvoreni datetime NOT NULL)"
            Else
                Return "CREATE TABLE usp_inbox_zprava_stav (id_inbox_zprava_stav int NOT NULL, id_obalka int NOT NULL, zprava_stav_id char (36) NOT NULL, stav_id varchar (10) NOT NULL, stav_nazev varchar (255) NOT NULL, stav_popis varchar (255) NOT NULL, stav_typ varchar (10) NOT NULL, ref_id_prenosu char (36) NULL, datum_vytvoreni timestamp NOT NULL)"
            End If
        End Get
    End Property


    ''' <summary>
    ''' SQL Server gets a clustered unique index; the other dialect has no CLUSTERED keyword, so a
    ''' plain unique index on the same column is used.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_STAV_IX1
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX IX_usp_inbox_zprava_stav ON usp_inbox_zprava_stav (id_inbox_zprava_stav ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_inbox_zprava_stav ON usp_inbox_zprava_stav (id_inbox_zprava_stav ASC)"
            End If
        End Get
    End Property


    ''' <summary>
    ''' Besides datetime/timestamp, the free-text column zaznam is text on SQL Server and long in
    ''' the other dialect.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_DETAIL
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_inbox_zprava_stav_detail(id_inbox_zprava_stav_detail int NOT NULL, id_inbox_zprava_stav int NOT NULL, cas_zaznamu datetime NOT NULL, typ_zaznamu varchar (10) NOT NULL, zaznam text NOT NULL)"
            Else
                Return "CREATE TABLE usp_inbox_zprava_stav_detail(id_inbox_zprava_stav_detail int NOT NULL, id_inbox_zprava_stav int NOT NULL, cas_zaznamu timestamp NOT NULL, typ_zaznamu varchar (10) NOT NULL, zaznam long NOT NULL)"
            End If
        End Get
    End Property


    ''' <summary>
    ''' The index names differ by provider; the other dialect uses the shorter name.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_DETAIL_IX1
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX IX_usp_inbox_zprava_stav_detail ON usp_inbox_zprava_stav_detail(id_inbox_zprava_stav_detail ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_inb_zpr_st_det ON usp_inbox_zprava_stav_detail(id_inbox_zprava_stav_detail ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' SQL Server adds the column bare as smallint; the other dialect wraps it in ADD(...) and uses
    ''' number(5,0).
    ''' </summary>
    Private Shared ReadOnly Property ALTER_ZPRAVA_ADD_TYPCASTKY
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE usp_zprava ADD typ_castky_vykazu smallint NULL"
            Else
                Return "ALTER TABLE usp_zprava ADD(typ_castky_vykazu number(5,0) NULL)"
            End If
        End Get
    End Property


    ''' <summary>
    ''' Same text for every provider; used only when the detail table lacks its parent key column.
    ''' </summary>
    Private Shared ReadOnly Property DROP_INBOX_ZPRAVA_DETAIL
        Get
            Return "DROP TABLE usp_inbox_zprava_stav_detail"
        End Get
    End Property

    Private Shared ReadOnly Property ALTER_OBALKA_ADD_STAV As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE usp_obalka ADD stav smallint NULL"
            Else
                Return "ALTER TABLE usp_obalka ADD(stav number(5,0) NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' The vbTab and leading-space fragments only add whitespace between column definitions. The
    ''' two texts differ only in datum_cas (datetime versus timestamp). tran_id is the column whose
    ''' absence triggers the drop-and-recreate path in OveritUpravitStruktury.
    ''' </summary>
    Private Shared ReadOnly Property TBL_PRENOSY As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_prenos(id_prenos int NOT NULL," & _
                        "datum_cas datetime NOT NULL," & _
                        "rok smallint NOT NULL," & _
                        vbTab & "obdobi smallint NOT NULL," & _
                        "ico decimal(10, 0) NOT NULL," & _
                        "zkratka_typu varchar(10) NOT NULL," & _
                        vbTab & "kod_zo varchar(10) NOT NULL," & _
                        " url varchar(80) NOT NULL," & _
                        "vysledek smallint NOT NULL," & _
                        " http_kod smallint NOT NULL," & _
                        " popis_chyby varchar(255) NOT NULL," & _
                        "id_obalka int NOT NULL," & _
                        " tran_id varchar(36) NOT NULL)"
            Else
                Return "CREATE TABLE usp_prenos(id_prenos int NOT NULL," & _
                        "datum_cas timestamp NOT NULL," & _
                        "rok smallint NOT NULL," & _
                        vbTab & "obdobi smallint NOT NULL," & _
                        "ico decimal(10, 0) NOT NULL," & _
                        "zkratka_typu varchar(10) NOT NULL," & _
                        vbTab & "kod_zo varchar(10) NOT NULL," & _
                        " url varchar(80) NOT NULL," & _
                        "vysledek smallint NOT NULL," & _
                        " http_kod smallint NOT NULL," & _
                        " popis_chyby varchar(255) NOT NULL," & _
                        "id_obalka int NOT NULL," & _
                        " tran_id varchar(36) NOT NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_prenos; clustered only where the provider is SQL Server.
    ''' </summary>
    Private Shared ReadOnly Property TBL_PRENOSY_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX IX_usp_prenos ON usp_prenos (id_prenos ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_prenos ON usp_prenos (id_prenos ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Provider-independent plain indexes follow for datum_cas, ico, the (rok, obdobi) pair and
    ''' vysledek.
    ''' </summary>
    Private Shared ReadOnly Property TBL_PRENOSY_IX_DATUM As String
        Get
            Return "CREATE INDEX IX_usp_prenos_datum ON usp_prenos (datum_cas ASC)"
        End Get
    End Property
    Private Shared ReadOnly Property TBL_PRENOSY_IX_ICO As String
        Get
            Return "CREATE INDEX IX_usp_prenos_ico ON usp_prenos (ico ASC)"
        End Get
    End Property
    Private Shared ReadOnly Property TBL_PRENOSY_IX_OBDOBI As String
        Get
            ' Composite index ordered by year, then period, so lookups filtering on rok alone can
            ' also use it.
            Return "CREATE INDEX IX_usp_prenos_obdobi ON usp_prenos (rok ASC,obdobi ASC)"
        End Get
    End Property
    Private Shared ReadOnly Property TBL_PRENOSY_IX_VYSLEDEK As String
        Get
            Return "CREATE INDEX IX_usp_prenos_vysledek ON usp_prenos (vysledek ASC)"
        End Get
    End Property


    ''' <summary>
    ''' The certificate body is image on SQL Server and blob otherwise; heslo is the only nullable
    ''' column, and vyzadovat_heslo is smallint or number(5,0).
    ''' </summary>
    Private Shared ReadOnly Property TBL_CERTIFIKAT As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_certifikat(id_certifikat int  NOT NULL," & _
                       "klic varchar(15) NOT NULL," & _
                       "certifikat image NOT NULL, " & _
                       "popis varchar(255) NOT NULL," & _
                       "heslo varchar(100) NULL," & _
                       "vyzadovat_heslo smallint NOT NULL)"
            Else
                Return "CREATE TABLE usp_certifikat(id_certifikat int  NOT NULL," & _
                      "klic varchar(15) NOT NULL," & _
                      "certifikat blob NOT NULL, " & _
                      "popis varchar(255) NOT NULL," & _
                      "heslo varchar(100) NULL," & _
                      "vyzadovat_heslo number(5,0) NOT NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_certifikat, clustered on SQL Server.
    ''' </summary>
    Private Shared ReadOnly Property TBL_CERTIFIKAT_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX IX_usp_certifikat_id ON usp_certifikat (id_certifikat ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_certifikat_id ON usp_certifikat (id_certifikat ASC)"
            End If
        End Get
    End Property
    Private Shared ReadOnly Property TBL_CERTIFIKAT_IX_KLIC As String
        Get
            ' Unique on klic, so two certificates can never share the same key value.
            Return "CREATE UNIQUE NONCLUSTERED INDEX IX_usp_certifikat_klic ON usp_certifikat (klic ASC)"
        End Get
    End Property
    Private Shared ReadOnly Property COL_LOGIN_RISRE_ZO As String
        Get
            ' Both branches return the same text.
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE usp_zodpovedna_osoba ADD login_risre VARCHAR(20) NULL"
            Else
                Return "ALTER TABLE usp_zodpovedna_osoba ADD login_risre VARCHAR(20) NULL"
            End If
        End Get
    End Property

    ''' <summary>
    ''' xml_zprava is text on SQL Server and long otherwise; typ_davky and vytvoreno also switch to
    ''' number(5,0) and timestamp.
    ''' </summary>
    Private Shared ReadOnly Property TBL_RISRE_DAVKA As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_risre_davka(id_risre_davka int NOT NULL," & _
                       "typ_davky smallint NOT NULL," & _
                       "vytvoreno datetime NOT NULL," & _
                       "vytvoril varchar(30) NOT NULL," & _
                       "xml_zprava text NOT NULL) "
            Else
                Return "CREATE TABLE usp_risre_davka(id_risre_davka int NOT NULL," & _
                       "typ_davky number(5,0) NOT NULL," & _
                       "vytvoreno timestamp NOT NULL," & _
                       "vytvoril varchar(30) NOT NULL," & _
                       "xml_zprava long NOT NULL) "
            End If
        End Get
    End Property
    Private Shared ReadOnly Property TBL_RISRE_DAVKA_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX IX_usp_risre_davka ON usp_risre_davka (id_risre_davka ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_risre_davka ON usp_risre_davka (id_risre_davka ASC)"
            End If
        End Get
    End Property
    ''' <summary>
    ''' Item rows link a batch id with a reservation id; polozka is the item's position within the
    ''' batch.
    ''' </summary>
    Private Shared ReadOnly Property TBL_RISRE_DAVKA_POLOZKA As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_risre_davka_polozka(id_risre_davka int NOT NULL,polozka smallint NOT NULL,id_rezervace int NOT NULL)"
            Else
                Return "CREATE TABLE usp_risre_davka_polozka(id_risre_davka int NOT NULL,polozka number(5,0) NOT NULL,id_rezervace int NOT NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique over the (id_risre_davka, polozka) pair: batch 5 may have items 1 and 2, but only one
    ''' item 1.
    ''' </summary>
    Private Shared ReadOnly Property TBL_RISRE_DAVKA_POLOZKA_IX As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE NONCLUSTERED INDEX IX_usp_risre_davka_polozka ON usp_risre_davka_polozka (id_risre_davka ASC,polozka ASC)"
            Else
                Return "CREATE UNIQUE INDEX IX_usp_risre_davka_polozka ON usp_risre_davka_polozka (id_risre_davka ASC,polozka ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Adds both columns in a single statement, comma-separated on SQL Server and inside ADD(...)
    ''' otherwise.
    ''' </summary>
    Private Shared ReadOnly Property TBL_UC_DOKLAD_RIS As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE uc_doklad_ris ADD ico DECIMAL(10,0) NULL, doklad_ris VARCHAR(10) NULL"
            Else
                Return "ALTER TABLE uc_doklad_ris ADD(ico DECIMAL(10,0) NULL, doklad_ris VARCHAR(10) NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Nullable date column; on SQL Server OveritUpravitStruktury fills it immediately after the
    ''' ALTER.
    ''' </summary>
    Private Shared ReadOnly Property TBL_UC_DOKLAD_RIS_DATPRE As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE uc_doklad_ris ADD datum_preuctovani datetime NULL"
            Else
                Return "ALTER TABLE uc_doklad_ris ADD(datum_preuctovani timestamp NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' The XML payload is TEXT on SQL Server and LONG otherwise; all other columns are identical.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZADANKA_PKZ As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_zadanka_pkz(id_zadanka INTEGER NOT NULL, zadanka_identifikace VARCHAR(12) NOT NULL, ico DECIMAL(10, 0) NOT NULL,xml_zadanka TEXT NOT NULL)"
            Else
                Return "CREATE TABLE usp_zadanka_pkz(id_zadanka INTEGER NOT NULL, zadanka_identifikace VARCHAR(12) NOT NULL, ico DECIMAL(10, 0) NOT NULL,xml_zadanka LONG NOT NULL)"
            End If
        End Get
    End Property

    Private Shared ReadOnly Property TBL_ZADANKA_PKZ_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX ix_usp_zadanka ON usp_zadanka_pkz (id_zadanka ASC)"
            Else
                Return "CREATE UNIQUE INDEX ix_usp_zadanka ON usp_zadanka_pkz (id_zadanka ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique over the pair, so the same identification may repeat under different ico values but
    ''' not within one. Example: (12345678, A1) and (87654321, A1) can both exist; a second
    ''' (12345678, A1) is rejected.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZADANKA_PKZ_IX_IDENTIFIKACE As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE INDEX ix_usp_zadanka_identifikace ON usp_zadanka_pkz (ico ASC, zadanka_identifikace ASC)"
            Else
                Return "CREATE UNIQUE INDEX ix_usp_zadanka_identifikace ON usp_zadanka_pkz (ico ASC, zadanka_identifikace ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Only datum_vytvoreni changes type between providers; ref_id_prenosu is the only nullable
    ''' column.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_ZADANKA As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_inbox_zprava_zadanka(id_inbox_zprava_zadanka INTEGER NOT NULL, id_zadanka INTEGER NOT NULL, zprava_zadanka_id CHAR(36) NOT NULL, zadanka_nazev VARCHAR(255) NOT NULL, ref_id_prenosu CHAR(36) NULL, datum_vytvoreni DATETIME NOT NULL)"
            Else
                Return "CREATE TABLE usp_inbox_zprava_zadanka(id_inbox_zprava_zadanka INTEGER NOT NULL, id_zadanka INTEGER NOT NULL, zprava_zadanka_id CHAR(36) NOT NULL, zadanka_nazev VARCHAR(255) NOT NULL, ref_id_prenosu CHAR(36) NULL, datum_vytvoreni TIMESTAMP NOT NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_inbox_zprava_zadanka, clustered on SQL Server.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_ZADANKA_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX ix_usp_inbox_zprava_zadanka ON usp_inbox_zprava_zadanka (id_inbox_zprava_zadanka ASC)"
            Else
                Return "CREATE UNIQUE INDEX ix_usp_inbox_zprava_zadanka ON usp_inbox_zprava_zadanka (id_inbox_zprava_zadanka ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Non-unique, since several inbox messages may refer to the same id_zadanka.
    ''' </summary>
    Private Shared ReadOnly Property TBL_INBOX_ZPRAVA_ZADANKA_IX_ZADANKA As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE INDEX ix_usp_inbox_zpr_zadanka_idzad ON usp_inbox_zprava_zadanka (id_zadanka ASC)"
            Else
                Return "CREATE INDEX ix_usp_inbox_zpr_zadanka_idzad ON usp_inbox_zprava_zadanka (id_zadanka ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' The XML columns use TEXT on SQL Server and CLOB otherwise; okamzik_ocek_zpracovani and
    ''' xml_vysledek are the only nullable columns, so a row can be stored before a result exists.
    ''' </summary>
    Private Shared ReadOnly Property TBL_DAVKA_BANKA_UCET_VLASTNIK As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_davka_banka_ucet_vlastnik(" & _
                                    "id_davka INTEGER NOT NULL, " & _
                                    "id_davka_ext VARCHAR(30) NOT NULL, " & _
                                    "ico DECIMAL(10, 0) NOT NULL, " & _
                                    "fin_misto_ris VARCHAR(20) NOT NULL, " & _
                                    "tran_id VARCHAR(36) NOT NULL, " & _
                                    "xml_obalka TEXT NOT NULL, " & _
                                    "id_zodpovedna_osoba INTEGER NOT NULL, " & _
                                    "obalka_vytvoreno DATETIME NOT NULL, " & _
                                    "id_davky_risre VARCHAR(36) NOT NULL, " & _
                                    "stav_zpracovani SMALLINT NOT NULL, " & _
                                    "datum_stavu DATETIME NOT NULL, " & _
                                    "okamzik_ocek_zpracovani DATETIME NULL, " & _
                                    "xml_vysledek TEXT NULL" & _
                                    ")"
            Else
                Return "CREATE TABLE usp_davka_banka_ucet_vlastnik(" & _
                                   "id_davka INTEGER NOT NULL, " & _
                                   "id_davka_ext VARCHAR(30) NOT NULL, " & _
                                   "ico DECIMAL(10, 0) NOT NULL, " & _
                                   "fin_misto_ris VARCHAR(20) NOT NULL, " & _
                                   "tran_id VARCHAR(36) NOT NULL, " & _
                                   "xml_obalka CLOB NOT NULL, " & _
                                   "id_zodpovedna_osoba INTEGER NOT NULL, " & _
                                   "obalka_vytvoreno TIMESTAMP NOT NULL, " & _
                                   "id_davky_risre VARCHAR(36) NOT NULL, " & _
                                   "stav_zpracovani NUMBER(5,0) NOT NULL, " & _
                                   "datum_stavu TIMESTAMP NOT NULL, " & _
                                   "okamzik_ocek_zpracovani TIMESTAMP NULL, " & _
                                   "xml_vysledek CLOB NULL" & _
                                   ")"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_davka, clustered on SQL Server.
    ''' </summary>
    Private Shared ReadOnly Property TBL_DAVKA_BANKA_UCET_VLASTNIK_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX pk_usp_dbuv_id_davka ON usp_davka_banka_ucet_vlastnik (id_davka ASC)"
            Else
                Return "CREATE UNIQUE INDEX pk_usp_dbuv_id_davka ON usp_davka_banka_ucet_vlastnik (id_davka ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' A second uniqueness rule: the external id_davka_ext may appear in at most one row.
    ''' </summary>
    Private Shared ReadOnly Property TBL_DAVKA_BANKA_UCET_VLASTNIK_IX_ID_EXT As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE INDEX ix_usp_dbuv_id_davka_ext ON usp_davka_banka_ucet_vlastnik (id_davka_ext ASC)"
            Else
                Return "CREATE UNIQUE INDEX ix_usp_dbuv_id_davka_ext ON usp_davka_banka_ucet_vlastnik (id_davka_ext ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' A single binary column per person: image on SQL Server, blob otherwise.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZO_PERSONAL_CODES As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_zo_personal_codes(id_zodpovedna_osoba int  NOT NULL, personal_storage image NOT NULL)"
            Else
                Return "CREATE TABLE usp_zo_personal_codes(id_zodpovedna_osoba int  NOT NULL, personal_storage blob NOT NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_zodpovedna_osoba, so each person has at most one stored row.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZO_PERSONAL_CODES_PK As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX pk_usp_zo_personal_code ON usp_zo_personal_codes (id_zodpovedna_osoba ASC)"
            Else
                Return "CREATE UNIQUE INDEX pk_usp_zo_personal_code ON usp_zo_personal_codes (id_zodpovedna_osoba ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' rzam_rok holds at most 4 characters and rzam_obdobi only 1.
    ''' </summary>
    Private Shared ReadOnly Property TBL_UC_PRIP_ROP_RIS As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "ALTER TABLE uc_prip_rop_ris ADD rzam_rok VARCHAR(4) NULL, rzam_obdobi VARCHAR(1) NULL"
            Else
                Return "ALTER TABLE uc_prip_rop_ris ADD(rzam_rok VARCHAR(4) NULL, rzam_obdobi VARCHAR(1) NULL)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Both branches return the same text.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZO_CERTIFIKAT As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE TABLE usp_zo_certifikat(" & _
                        "id_zodpovedna_osoba INTEGER NOT NULL, " & _
                        "stav CHAR(1) NOT NULL, " & _
                        "id_certifikat INTEGER NOT NULL" & _
                        ")"
            Else
                Return "CREATE TABLE usp_zo_certifikat(" & _
                        "id_zodpovedna_osoba INTEGER NOT NULL, " & _
                        "stav CHAR(1) NOT NULL, " & _
                        "id_certifikat INTEGER NOT NULL" & _
                        ")"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Unique on id_zodpovedna_osoba, so each person links to at most one certificate row.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZO_CERTIFIKAT_PK As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE UNIQUE CLUSTERED INDEX pk_usp_zo_certifikat ON usp_zo_certifikat (id_zodpovedna_osoba ASC)"
            Else
                Return "CREATE UNIQUE INDEX pk_usp_zo_certifikat ON usp_zo_certifikat (id_zodpovedna_osoba ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Non-unique, so one certificate can be linked to several persons.
    ''' </summary>
    Private Shared ReadOnly Property TBL_ZO_CERTIFIKAT_IX_ID As String
        Get
            If ci.Provider = SpojeniDb.ESupportedProviders.MSSQL_OLEDB Then
                Return "CREATE INDEX ix_usp_zo_certifikat_id ON usp_zo_certifikat (id_certifikat ASC)"
            Else
                Return "CREATE INDEX ix_usp_zo_certifikat_id ON usp_zo_certifikat (id_certifikat ASC)"
            End If
        End Get
    End Property

    ''' <summary>
    ''' Probes by running a query that matches no rows: it succeeds when the table is queryable and
    ''' throws otherwise. Any exception, whatever its cause, yields False.
    ''' </summary>
    Friend Shared Function ExistujeTabulka(ByVal Tabulka As String) As Boolean
        Using oc As New OleDbConnection(ConnectionKeeper.ConnString)
            oc.Open()
            ' The table name is concatenated into the SQL text, so it must be a plain identifier.
            Using cmd As New OleDbCommand("SELECT * FROM " & Tabulka & " WHERE 0=1", oc)
                Try
                    ' Only executing the reader matters; no rows are read, since WHERE 0=1 returns
                    ' none.
                    Dim dr As OleDbDataReader = cmd.ExecuteReader
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Same probe as ExistujeTabulka but selects only the named column. A missing table also
    ''' throws, so it returns False for any column of a table that does not exist.
    ''' </summary>
    Friend Shared Function ExistujeSloupecVTabulce(ByVal Tabulka As String, ByVal Sloupec As String) As Boolean
        Using oc As New OleDbConnection(ConnectionKeeper.ConnString)
            oc.Open()
            Using cmd As New OleDbCommand("SELECT " & Sloupec & " FROM " & Tabulka & " WHERE 0=1", oc)
                Try
                    Dim dr As OleDbDataReader = cmd.ExecuteReader
                    Return True
                Catch ex As Exception
                    Return False
                End Try
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Runs one statement on its own connection and returns nothing. Any failure is rethrown with
    ''' the full statement text in the message and the original exception kept as the inner
    ''' exception, which is what stops OveritUpravitStruktury at the failing step.
    ''' </summary>
    Private Shared Sub VykonejSkript(ByVal Skript As String)
        Using oc As New OleDbConnection(ConnectionKeeper.ConnString)
            oc.Open()
            Using cmd As New OleDbCommand(Skript, oc)
                Try
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    Throw New Exception("Nastala chyba při vykonávání skriptu:" & vbNewLine & Skript, ex)
                End Try
            End Using
        End Using
    End Sub

End Class
