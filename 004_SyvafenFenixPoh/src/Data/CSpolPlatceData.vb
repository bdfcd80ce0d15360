' Describes one row of poh_spoplat, the shared-payment records keyed by spoplat. One description
' built from enUdaj is shared by all instances and gives each instance its value array. That array
' is created lazily on first access to PoleDbHodnot or filled from a data reader's current row.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data


Namespace Data

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Udrzuje polozky spolecnych plateb
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Class CSpolPlatceData

        Public Enum enUdaj As Short

            ''' <summary>
            ''' Members number 0 to 7 in declaration order. spoplat is the only key component and
            ''' plati_od the only column allowed to be NULL; ico, var_sym and vs_rp are declared as
            ''' Decimal.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("spoplat", mbytNull:=False)>
            spoplat

            <FenDataAtr_Decimal("ico", mbytNull:=False)>
            ico

            <FenDataAtr_Decimal("var_sym", mbytNull:=False)>
            var_sym

            <FenDataAtr_Decimal("vs_rp", mbytNull:=False)>
            vs_rp

            <FenDataAtr_StringFix("zadost", mbytNull:=False, mintDelkaRetezce:=12)>
            zadost

            <FenDataAtr_StringFix("pozn", mbytNull:=False, mintDelkaRetezce:=50)>
            pozn

            <FenDataAtr_Int16("rok", mbytNull:=False)>
            rok

            <FenDataAtr_DatumCas("plati_od", mbytNull:=True)>
            plati_od

        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                ' Built once on first access from the table name poh_spoplat and the enUdaj type,
                ' then shared by all instances.
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_spoplat", GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property

        Private mPoleDbHodnot As CPoleDbHodnot = Nothing
        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Uchovava jednotliva pole zaznamu
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' Creates the value array from the shared description on first read when the
                ' parameterless constructor left it unset.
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
        ''' Takes the database type rather than the server; the reader must already be positioned on
        ''' a row.
        ''' </summary>
        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub

    End Class

End Namespace
