' Describes one row of poh_typ_ocplat, the item types of receivables, keyed by typ_ocplat_id. A
' description built from enUdaj on first use is shared by all instances and supplies each
' instance's value array. Unlike the other row classes, the parameterless constructor creates that
' array at once, so PoleDbHodnot finds it already set for such objects.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data

Namespace Data

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' Udrzuje typy polozek pohledavek
    ''' </summary>
    ''' -----------------------------------------------------------------------------
    Friend Class CTypOcplatData

        Public Enum enUdaj As Short
            ''' <summary>
            ''' Members number 0 to 5 and no column allows NULL; typ_pohl and ico are the columns
            ''' CTypOcplatDataSez filters on.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("typ_ocplat_id", mbytNull:=False)>
            typ_ocplat_id

            <FenDataAtr_Decimal("ico", mbytNull:=False)>
            ico

            <FenDataAtr_Int32("typ_pohl", mbytNull:=False)>
            typ_pohl

            <FenDataAtr_StringFix("typ_ocplat_znak", mbytNull:=False, mintDelkaRetezce:=1)>
            typ_ocplat_znak

            <FenDataAtr_StringFix("typ_ocplat_popis", mbytNull:=False, mintDelkaRetezce:=100)>
            typ_ocplat_popis

            <FenDataAtr_Int16("prior_parovani_uhrad", mbytNull:=False)>
            prior_parovani_uhrad
        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                ' Built once on first access from the table name poh_typ_ocplat and the enUdaj
                ' type, then shared by all instances.
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_typ_ocplat", GetType(enUdaj))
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
                ' Only an object whose array is still unset reaches this branch; the constructors
                ' here both assign one.
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                End If
                Return mPoleDbHodnot
            End Get
        End Property

        ''' <summary>
        ''' Creates the value array immediately rather than leaving it to PoleDbHodnot.
        ''' </summary>
        Friend Sub New()
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
        End Sub

        ''' <summary>
        ''' Loads the reader's current row, so Read must already have returned True.
        ''' </summary>
        Friend Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub


    End Class

End Namespace
