' Describes one row of poh_typ_ocplat_ucto, keyed by typ_ocplat_ucto_id and holding the
' typ_ocplat_id column that CTypOcplatUctoDataSez filters on. A description built from enUdaj on
' first use is shared by all instances. Each instance takes its value array from it, either lazily
' through PoleDbHodnot or filled from a data reader's current row.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports System.Data

Namespace Data

    Friend Class CTypOcplatUctoData


        Public Enum enUdaj As Short
            ''' <summary>
            ''' Members number 0 to 4 and no column allows NULL; only typ_ocplat_ucto_id is marked
            ''' as a key component.
            ''' </summary>
            <FenDataAtr_SlozkaUnikatnihoKlice()>
            <FenDataAtr_Int32("typ_ocplat_ucto_id", mbytNull:=False)>
            typ_ocplat_ucto_id

            <FenDataAtr_Int32("typ_ocplat_id", mbytNull:=False)>
            typ_ocplat_id

            <FenDataAtr_Int16("zpusob_uctovani", mbytNull:=False)>
            zpusob_uctovani

            <FenDataAtr_Int32("sablona", mbytNull:=False)>
            sablona

            <FenDataAtr_StringFix("pozn", mbytNull:=False, mintDelkaRetezce:=50)>
            pozn

        End Enum

        Private Shared mPolePopisuDbHodnot As CPolePopisuDbHodnot = Nothing
        Public Shared ReadOnly Property PopisDbHodnot() As CPolePopisuDbHodnot
            Get
                ' Built once on first access from the table name poh_typ_ocplat_ucto and the
                ' enUdaj type, then shared.
                If mPolePopisuDbHodnot Is Nothing Then
                    mPolePopisuDbHodnot = New CPolePopisuDbHodnot("poh_typ_ocplat_ucto", GetType(enUdaj))
                End If
                Return mPolePopisuDbHodnot
            End Get
        End Property


        Private mPoleDbHodnot As CPoleDbHodnot = Nothing

        Public ReadOnly Property PoleDbHodnot() As CPoleDbHodnot
            Get
                ' Creates the array from the shared description when the parameterless constructor
                ' left it unset.
                If mPoleDbHodnot Is Nothing Then
                    mPoleDbHodnot = PopisDbHodnot.DatNovePoleDbHodnot
                End If
                Return mPoleDbHodnot
            End Get
        End Property


        Public Sub New()
            mPoleDbHodnot = Nothing
        End Sub

        ''' -----------------------------------------------------------------------------
        ''' <summary>
        ''' Konstruktor pro uchovani jednotlivych dat
        ''' </summary>
        ''' -----------------------------------------------------------------------------
        Public Sub New(ByVal aDR As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze)
            ' Loads the reader's current row, so Read must already have returned True.
            mPoleDbHodnot = PopisDbHodnot.DatNovePoleHodnot_NaplnitDleDataReaderu(aDR, aTypDatabaze)
        End Sub


    End Class

End Namespace
