' Describes one row of the poh_ukon table. enUdaj maps fourteen columns, and the Friend constants
' repeat those indexes under other names. A descriptor shared by the class is built from the enum
' on first use, and each instance holds a value array. That array is either created blank on the
' first read of PoleDbHodnot, or filled from the current IDataReader row when CPohUkonDataSez
' loads query results.
Imports Syvafen.Fenix.Data
Namespace Data

    Friend Class CPohUkonData

        ''' <summary>
        ''' Values run 0 to 13. Only id_ukon carries FenDataAtr_SlozkaUnikatnihoKlice, and
        ''' stav_ukonu_rucne is the only member whose attribute passes True as the second argument.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("id_ukon", False)> id_ukon = 0
            <FenDataAtr_Int16("typ_ukonu_kod", False)> typ_ukonu_kod = 1
            <FenDataAtr_StringFix("urednik", False, 20)> urednik = 2
            <FenDataAtr_DatumCas("datum_ukonu", False)> datum_ukonu = 3
            <FenDataAtr_StringFix("poznamka", False, 250)> poznamka = 4
            <FenDataAtr_DatumCas("zruseni_ukonu_datum", False)> zruseni_ukonu_datum = 5
            <FenDataAtr_StringFix("zruseni_ukonu_duvod", False, 250)> zruseni_ukonu_duvod = 6
            <FenDataAtr_Int32("adresa_id", False)> adresa_id = 7
            <FenDataAtr_Int32("kontakt_id", False)> kontakt_id = 8
            <FenDataAtr_StringFix("adresa_text", False, 255)> adresa_text = 9
            <FenDataAtr_Decimal("castka", False)> castka = 10
            <FenDataAtr_Decimal("ico", False)> ico = 11
            <FenDataAtr_StringFix("pozn_syst", False, 100)> pozn_syst = 12
            <FenDataAtr_Int32("stav_ukonu_rucne", True)> stav_ukonu_rucne = 13
        End Enum

        ' Indexes of the values under the names CPohUkon uses.
        Friend Const enPouzeId As Short = enUdaj.id_ukon
        ''' <summary>
        ''' Each constant is defined from its enum member, so renumbering enUdaj carries over
        ''' automatically. They are Short to match the enum's underlying type.
        ''' </summary>
        Friend Const enTyp_ukonu_kod As Short = enUdaj.typ_ukonu_kod
        Friend Const enuredni As Short = enUdaj.urednik
        Friend Const enDatum_ukonu As Short = enUdaj.datum_ukonu
        Friend Const enpozn As Short = enUdaj.poznamka
        Friend Const enzruseni_ukonu_datum As Short = enUdaj.zruseni_ukonu_datum
        Friend Const enzruseni_ukonu_duvod As Short = enUdaj.zruseni_ukonu_duvod
        Friend Const enadresa_id As Short = enUdaj.adresa_id
        Friend Const enkontakt_id As Short = enUdaj.kontakt_id
        Friend Const enadresa_text As Short = enUdaj.adresa_text
        Friend Const encastka As Short = enUdaj.castka
        Friend Const enico As Short = enUdaj.ico
        Friend Const enpozn_syst As Short = enUdaj.pozn_syst
        Friend Const enstav_ukonu_rucne As Short = enUdaj.stav_ukonu_rucne

        Private mPoleDbHodnot As CPoleDbHodnot

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    ' Built once per class from the table name and the enum, then shared by all
                    ' instances and by CPohUkonDataSez when it builds queries.
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_ukon", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property


        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                End If

                Return mPoleDbHodnot
            End Get
        End Property


        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        ''' <summary>
        ''' Expects a reader already advanced with Read. The value array comes from the current row,
        ''' so PoleDbHodnot returns these values and skips the blank path.
        ''' </summary>
        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

    End Class

End Namespace
