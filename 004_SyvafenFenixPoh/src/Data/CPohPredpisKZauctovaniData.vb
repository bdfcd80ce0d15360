' Describes poh_predpis rows with the same fourteen columns, table name and lazy loading as
' CPohPredpisDocasnaDataData: one descriptor shared by the class and one value array per instance.
' The one difference is that ocplat carries FenDataAtr_SlozkaUnikatnihoKlice, so the descriptors
' built from the two enums differ in that attribute.
Imports Syvafen.Fenix.Data
Namespace Data

    Friend Class CPohPredpisKZauctovaniData

        Public Enum enUdaj As Short
            <FenDataAtr_SlozkaUnikatnihoKlice()>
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
                ' Created on first access and shared by every instance afterwards. It reads the
                ' column attributes from enUdaj, so editing the enum changes what this descriptor
                ' holds.
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_predpis", GetType(enUdaj))
                End If

                Return mPolePopisuDbHodnot
            End Get
        End Property


        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' Each instance gets its own array on first read. The constructor leaves the field
                ' Nothing so that this branch runs.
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
