' Maps table poh_typpoh to a row object. Attributes on enUdaj name each column and its value type,
' and a shared CPolePopisuDbHodnot built once from that enum supplies the column list, the table
' name and per-column descriptions. An instance holds one CPoleDbHodnot value array, created empty
' on demand or filled from a data reader. The loading constructors and the shared filter builder
' all form WHERE terms the same way: take a fresh value object from a column description, set its
' Hodnota, ask it for an equality condition, and join the terms with SpojitSqlPodminky.
' CTypPohledavkyDataSez reuses the reader constructor to load every row for one ico.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Spol

Namespace Data
Public Class CTypPohledavkyData
    ''' <summary>
    ''' Nothing until PoleDbHodnot is read or a constructor fills it.
    ''' </summary>
    Private mPoleDbHodnot As CPoleDbHodnot = Nothing

    ''' <summary>
    ''' Members count from 0 in declaration order, typ_pohl = 0 through stav = 29. Each attribute
    ''' names the column and its value type; the StringFix attributes also carry a Boolean and a
    ''' length such as 30.
    ''' </summary>
    Public Enum enUdaj As Short
        <FenDataAtr_Int16("typ_pohl")> typ_pohl
        <FenDataAtr_Decimal("ico")> ico
        <FenDataAtr_StringFix("txt_typpoh", False, 30)> txt_typpoh
        <FenDataAtr_Int16("zkr_pohl")> zkr_pohl
        <FenDataAtr_Int16("sabl_pre")> sabl_pre
        <FenDataAtr_Int16("sabl_spl")> sabl_spl
        <FenDataAtr_Int16("sabl_pokspl")> sabl_pokspl
        <FenDataAtr_Int16("sabl_pokvspl")> sabl_pokvspl
        <FenDataAtr_Int16("sabl_upust")> sabl_upust
        <FenDataAtr_Int16("sabl_prepl")> sabl_prepl
        <FenDataAtr_Int16("sum_typ")> sum_typ
        <FenDataAtr_Int16("rok_bezny")> rok_bezny
        <FenDataAtr_Int32("uc_maj")> uc_maj
        <FenDataAtr_Int16("ks_poh")> ks_poh
        <FenDataAtr_Int16("is_popl")> is_popl
        <FenDataAtr_Int16("evityp")> evityp
        <FenDataAtr_Int16("max_genup")> max_genup
        <FenDataAtr_Int16("is_spoplat")> is_spoplat
        <FenDataAtr_Int16("poriz_zu")> poriz_zu
        <FenDataAtr_Int16("platba_rc")> platba_rc
        <FenDataAtr_Int16("konstr_vs")> konstr_vs
        <FenDataAtr_Int16("pk_sym")> pk_sym
        <FenDataAtr_Int16("tisk_sym")> tisk_sym
        <FenDataAtr_StringFix("txt_pk", False, 10)> txt_pk
        <FenDataAtr_Int16("nast_ssymb")> nast_ssymb
        <FenDataAtr_StringFix("kodpopl", True, 3)> kodpopl
        <FenDataAtr_Int16("ucto_predp")> ucto_predp
        <FenDataAtr_Int16("ucto_rplat")> ucto_rplat
        <FenDataAtr_Int16("sabl_zvyseni")> sabl_zvyseni
        <FenDataAtr_Int16("stav")> stav

        ' names of the same columns used by other versions of the callers
        tid = typ_pohl
        ''' <summary>
        ''' Values are taken from existing members, so tid = 0 and typ_dluz_id = 3. Either name
        ''' selects the same slot as typ_pohl or zkr_pohl, and neither alias carries an attribute.
        ''' </summary>
        typ_dluz_id = zkr_pohl
    End Enum

    ''' <summary>
    ''' Shared by every instance and by CTypPohledavkyDataSez. It is built on the first access from
    ''' the table name and the enUdaj type, and reused afterwards.
    ''' </summary>
    Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
    Public Shared ReadOnly Property PopisDbHodnot As CPolePopisuDbHodnot
        Get
            If mPolePopisuDbHodnot Is Nothing Then
                mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_typpoh", GetType(enUdaj))
            End If
            Return mPolePopisuDbHodnot
        End Get
    End Property

    Public ReadOnly Property PoleDbHodnot As CPoleDbHodnot
        Get
            If mPoleDbHodnot Is Nothing Then
                ' Created from the shared description the first time it is read, so a
                ' parameterless instance holds an empty array of the right shape.
                mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
            End If
            Return mPoleDbHodnot
        End Get
    End Property

    ''' <summary>
    ''' Vrati SQL podminku pro vyber predpisu podle hodnot obsazenych v parametru <paramref name="aPar"/>.
    ''' </summary>
    Public Shared Function DatSqlPodminkuPodleParametruProVyberPredpisu(aPar As CParametryProVyberPredpisu, aDbServer As CDbServer) As String
        ' Starts empty and grows by AND terms. If no parameter is set and no list entry applies,
        ' the result is "", and the caller must handle that.
        Dim mSqlPodminka As String = ""
        Dim mSqlVyraz As String

        ' Only parameters that are not Nothing add a term, so an unset account id does not
        ' restrict the query.
        If aPar.BankovniUcetMajiteleId IsNot Nothing Then
            Dim mPopisHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.uc_maj)
            Dim mDbHodnotaUctu = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt32)
            mDbHodnotaUctu.Hodnota = aPar.BankovniUcetMajiteleId.Hodnota

            mSqlVyraz = mDbHodnotaUctu.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)

            mSqlPodminka = SpolFce.SpojitSqlPodminky(mSqlPodminka, mSqlVyraz, SpolFce.enOperatorSqlDotazu.opAnd)
        End If


        If aPar.TypPohledavkyId IsNot Nothing Then
            ' This term uses the uc_typ column of CPohledavkaData's description, not a column of
            ' poh_typpoh, so the condition refers to the claims table as well.
            Dim mPopisHodnotySTabulkou = CPohledavkaData.PopisDbHodnot.DatPopisSTabulkou(CPohledavkaData.enUdaj.uc_typ)
            Dim mDbHodnotaTypPoh = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
            mDbHodnotaTypPoh.Hodnota = aPar.TypPohledavkyId.Hodnota

            mSqlVyraz = mDbHodnotaTypPoh.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)

            mSqlPodminka = SpolFce.SpojitSqlPodminky(mSqlPodminka, mSqlVyraz, SpolFce.enOperatorSqlDotazu.opAnd)
        End If


        ' Entries whose TypAplikace is neither EvidencePohledavek nor VymerPredpisu add nothing.
        If aPar.Seznam_TypAplikaceTypDokladu IsNot Nothing Then
            For Each mTypAplikaceDok As CTypAplTypDokl In aPar.Seznam_TypAplikaceTypDokladu
                With mTypAplikaceDok
                    Select Case .TypAplikace
                        Case enTypAplikace.EvidencePohledavek, enTypAplikace.VymerPredpisu
                            ' Ids filter on typ_pohl and short codes filter on zkr_pohl. The
                            ' listed values of one column are joined with OR, and that group
                            ' adds one more AND term.
                            Dim mSqlNebo As String = ""
                            For Each mTypDokladuId As Integer In .Seznam_TypDokladuId
                                Dim mPopisHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.typ_pohl)
                                Dim mDbHodnotaTypDokla = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
                                ' Hodnota is an Int16, so an id outside the Short range makes the
                                ' implicit conversion throw an OverflowException.
                                mDbHodnotaTypDokla.Hodnota = mTypDokladuId
                                mSqlVyraz = mDbHodnotaTypDokla.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)
                                ' For ids 3 and 7 this yields "t3 OR t7", where t3 and t7 are the
                                ' equality terms. The parentheses added below keep it as one AND
                                ' term, because SQL binds AND tighter than OR and "A AND t3 OR t7"
                                ' would otherwise match every row with t7.
                                mSqlNebo = If(mSqlNebo = "", mSqlVyraz, mSqlNebo & " OR " & mSqlVyraz)
                            Next
                            If mSqlNebo <> "" Then mSqlPodminka = SpolFce.SpojitSqlPodminky(mSqlPodminka, "(" & mSqlNebo & ")", SpolFce.enOperatorSqlDotazu.opAnd)
                            ' Cleared so the short-code group is built separately and becomes its
                            ' own parenthesised AND term.
                            mSqlNebo = ""
                            For Each mZkratkaTypuDokladu As Integer In .Seznam_TypDokladuZkratka
                                Dim mPopisHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.zkr_pohl)
                                Dim mDbHodnotaTypDokla = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
                                mDbHodnotaTypDokla.Hodnota = mZkratkaTypuDokladu
                                mSqlVyraz = mDbHodnotaTypDokla.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)
                                mSqlNebo = If(mSqlNebo = "", mSqlVyraz, mSqlNebo & " OR " & mSqlVyraz)
                            Next mZkratkaTypuDokladu
                            If mSqlNebo <> "" Then mSqlPodminka = SpolFce.SpojitSqlPodminky(mSqlPodminka, "(" & mSqlNebo & ")", SpolFce.enOperatorSqlDotazu.opAnd)
                    End Select
                End With
            Next 'mTypAplikaceDok
        End If

        Return mSqlPodminka
    End Function

    Public Sub New()
        '--- nic ---
    End Sub

    Public Sub New(aPoleDbHodnot As CPoleDbHodnot)
        mPoleDbHodnot = aPoleDbHodnot
    End Sub

    Public Sub New(aId As Short, aDbServer As CDbServer)
        ' Builds SELECT columns FROM schema-prefixed table WHERE typ_pohl equals aId.
        Dim mSql As String = "SELECT " & PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PopisDbHodnot.DatNazevTabulky() & " WHERE "

        Dim mPopisHodnotySTabulkou = PopisDbHodnot.DatPopisSTabulkou(enUdaj.typ_pohl)
        Dim mDbHodnotaTypu = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotu, CDbHodnotaInt16)
        mDbHodnotaTypu.Hodnota = aId
        mSql &= mDbHodnotaTypu.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)

        Dim mDataReader As IDataReader = aDbServer.ProvestSqlDotaz(mSql)

        ' Only the first row is read. The reader is closed on both paths before the value array is
        ' kept or the not-found exception is thrown.
        If mDataReader.Read = True Then
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(mDataReader, aDbServer.DatTypDatabaze)
            mDataReader.Close()
        Else
            mDataReader.Close()
            Throw New Exception("Zaznam id=" & aId & " nebyl v tabulce " & PopisDbHodnot.DatNazevTabulky() & " nalezen.")
        End If
    End Sub

    ''' <summary>
    ''' Looks up a single row by zkr_pohl together with ico. The Integer ico widens into the Decimal
    ''' value object, and the two equality terms are joined with AND.
    ''' </summary>
    Public Sub New(aKodPoplatku As Short, aIcoMajitele As Integer, aDbServer As CDbServer)
        Dim mSql As String = "SELECT " & PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & PopisDbHodnot.DatNazevTabulky() & " WHERE "

        Dim mPopisHodnotySTabulkouKodu = PopisDbHodnot.DatPopisSTabulkou(enUdaj.zkr_pohl)
        Dim mDbHodnotaKodPoplatku = CType(mPopisHodnotySTabulkouKodu.PopisHodnoty.DatDbHodnotu(), CDbHodnotaInt16)
        mDbHodnotaKodPoplatku.Hodnota = aKodPoplatku

        Dim mPopisHodnotySTabulkouIca = PopisDbHodnot.DatPopisSTabulkou(enUdaj.ico)
        Dim mDbHodnotaIcaMajitele = CType(mPopisHodnotySTabulkouIca.PopisHodnoty.DatDbHodnotu(), CDbHodnotaDecimal)
        mDbHodnotaIcaMajitele.Hodnota = aIcoMajitele

        mSql &= SpolFce.SpojitSqlPodminky(mDbHodnotaKodPoplatku.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkouKodu), mDbHodnotaIcaMajitele.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkouIca), SpolFce.enOperatorSqlDotazu.opAnd)

        Dim mDataReader As IDataReader = aDbServer.ProvestSqlDotaz(mSql)

        ' Like the id constructor, takes only the first matching row and throws when there is
        ' none.
        If mDataReader.Read = True Then
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(mDataReader, aDbServer.DatTypDatabaze)
            mDataReader.Close()
        Else
            mDataReader.Close()
            Throw New Exception("V tabulce " & PopisDbHodnot.DatNazevTabulky() & " nebyl nalezen zaznam zkr_pohl=" & aKodPoplatku & " ico=" & aIcoMajitele & ".")
        End If
    End Sub

    ''' <summary>
    ''' Expects a reader already positioned on a row. It neither advances nor closes the reader,
    ''' which is left to the caller, as in NaplnitSePodleDotazu.
    ''' </summary>
    Public Sub New(ByVal dr As IDataReader, ByVal DbServer As CDbServer)
        mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(dr, DbServer.DatTypDatabaze)
    End Sub
End Class

REM *** Seznamovy objekt CTypPohledavkyDataSez ***

Friend Class CTypPohledavkyDataSez
    Inherits List(Of CTypPohledavkyData)

    ''' <summary>
    ''' Loads every poh_typpoh row whose ico equals aIco. The value object is filled from the
    ''' Decimal's string form rather than by setting Hodnota.
    ''' </summary>
    Friend Sub NaplnitVsemi(aIco As Decimal, aDbServer As CDbServer)

        Dim mSql As String = "SELECT " & CTypPohledavkyData.PopisDbHodnot.DatSeznamSloupcuTabulky(True) & " FROM " & aDbServer.DatJmenoDbSchematuSTeckou() & CTypPohledavkyData.PopisDbHodnot.DatNazevTabulky() & " WHERE "

        Dim mPopisHodnotySTabulkou = CTypPohledavkyData.PopisDbHodnot.DatPopisSTabulkou(CTypPohledavkyData.enUdaj.ico)
        Dim mDbHodnotaIco = CType(mPopisHodnotySTabulkou.PopisHodnoty.DatDbHodnotuNaplnenou(aIco.ToString), CDbHodnotaDecimal)
        mSql &= mDbHodnotaIco.DatSqlPodminku_Rovno(aDbServer, mPopisHodnotySTabulkou)

        NaplnitSePodleDotazu(mSql, aDbServer)
    End Sub

    Private Sub NaplnitSePodleDotazu(aSql As String, aDbServer As CDbServer)
        ' Clearing first makes a repeated call replace the list instead of appending to it.
        Clear()
        Dim mDataReader As IDataReader = aDbServer.ProvestSqlDotaz(aSql)

        ' Finally closes the reader even if building a row throws. Rows added before the failure
        ' stay in the list.
        Try
            While mDataReader.Read
                Dim mTypPohledavky = New CTypPohledavkyData(mDataReader, aDbServer)
                Add(mTypPohledavky)
            End While
        Finally
            mDataReader.Close()
        End Try
    End Sub

End Class

End Namespace
