' Describes one row of the poh_splat table. enUdaj maps eighteen columns, a descriptor shared by
' the class is built from it once, and each instance holds its own value array. The array comes
' either from the descriptor's blank template with id_obrat set to 0, or straight from the current
' row of an IDataReader when CPohSplatkaDataSez loads query results.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Data


Namespace Data

    Friend Class CPohSplatkaData


        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("splatka", False)> splatka = 0
            <FenDataAtr_Int16("rok", False)> rok = 1
            <FenDataAtr_Decimal("ico", False)> ico = 2
            <FenDataAtr_Decimal("var_sym", False)> var_sym = 3
            <FenDataAtr_DatumCas("dat_spl", False)> dat_spl = 4
            <FenDataAtr_Decimal("zapl_cast", False)> zapl_cast = 5
            <FenDataAtr_Int16("rok_uc", False)> rok_uc = 6
            <FenDataAtr_Int16("obd_uc", False)> obd_uc = 7
            <FenDataAtr_Int32("cid", False)> cid = 8
            <FenDataAtr_DatumCas("dat_zauc", True)> dat_zauc = 9
            <FenDataAtr_Int16("uct_zkr", False)> uct_zkr = 10
            <FenDataAtr_Int32("pohl", False)> pohl = 11
            <FenDataAtr_Int32("dluznik", False)> dluznik = 12
            <FenDataAtr_StringFix("zp_platby", False, 1)> zp_platby = 13
            <FenDataAtr_Int32("id_obrat")> id_obrat = 14
            <FenDataAtr_Decimal("vs_spoplat")> vs_spoplat = 15
            <FenDataAtr_Decimal("spec_sym")> spec_sym = 16
            <FenDataAtr_DatumCas("dat_odepsani", True)> dat_odepsani = 17
        End Enum

        Private mPoleDbHodnot As CPoleDbHodnot

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_splat", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property


        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                    ' Only the blank path sets id_obrat to 0. The reader constructor fills the
                    ' field first, so loaded rows skip this branch. DirectCast throws
                    ' InvalidCastException if the value at that index is not a CDbHodnotaInt32, so
                    ' the attribute type on id_obrat and this cast must change together.
                    DirectCast(mPoleDbHodnot.DatHodnotu(enUdaj.id_obrat), CDbHodnotaInt32).Hodnota = 0
                End If
                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        ''' <summary>
        ''' Expects the reader to be already positioned on a row by Read. The values come from that
        ''' row, and aTypDatabaze is passed on to the descriptor for the read.
        ''' </summary>
        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

    End Class


End Namespace
