' Describes rows of the poh_predpis table for one working set of records. The enum lists each
' column with its database name and value type. A descriptor shared by the whole class is built
' from that enum on first use, and each instance lazily gets its own value array from that
' descriptor. The PoleDbHodnot getter reaches the descriptor through PopisDbHodnot, so the
' descriptor always exists before any value array is made.
Imports Syvafen.Fenix.Data
Namespace Data

    Friend Class CPohPredpisDocasnaDataData

        ''' <summary>
        ''' Member values run 0 to 13 with no gaps and are the keys used to reach single values in
        ''' the array. No member here carries FenDataAtr_SlozkaUnikatnihoKlice.
        ''' </summary>
        Public Enum enUdaj As Short
            <FenDataAtr_Int32("ocplat", False)> ocplat = 0
            <FenDataAtr_Decimal("ico", False)> ico = 1
            <FenDataAtr_Decimal("var_sym", False)> var_sym = 2
            <FenDataAtr_Int16("typ_pohl", False)> typ_pohl = 3
            <FenDataAtr_Int16("penalizace", False)> penalizace = 4
            <FenDataAtr_Decimal("predpis", False)> predpis = 5
            <FenDataAtr_DatumCas("dat_pohl", False)> dat_pohl = 6
            <FenDataAtr_Int16("rok_uc", False)> rok_uc = 7
            <FenDataAtr_Int16("obd_uc", False)> obd_uc = 8
            <FenDataAtr_Int32("cid")> cid = 9
            <FenDataAtr_Int16("kod_ucto")> kod_ucto = 10
            <FenDataAtr_Decimal("spec_sym")> spec_sym = 11
            <FenDataAtr_DatumCas("dat_ocplat", True)> dat_ocplat = 12
            <FenDataAtr_Int16("odl_prac")> odl_prac = 13
        End Enum

        Private mPoleDbHodnot As CPoleDbHodnot

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing

        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_predpis", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property


        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' The array is created on first read, so a new instance holds no values until
                ' something asks for them.
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                End If

                Return mPoleDbHodnot
            End Get
        End Property

        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

    End Class

End Namespace
