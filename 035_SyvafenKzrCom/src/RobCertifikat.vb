' Turns certificate records received as RobNetCertifikat into COM-visible RobCertifikat objects.
' Each object copies the serial number, issuer, expiry and revocation date through the Funkce
' conversion helpers. RobCertifikatList does the same for a whole array, producing one object per
' input element in the same order.
Imports System.Runtime.InteropServices
Imports Syvafen.KzrCom.srKzr


''' <summary>
''' Objekt s daty certifikátu pro KZR a ROB
''' </summary>
<ComClass(RobCertifikat.ClassId, RobCertifikat.InterfaceId, RobCertifikat.EventsId)> _
Public Class RobCertifikat

    ''' <summary>
    ''' The ComClass attribute uses these three GUIDs as the COM class, interface and events
    ''' identities.
    ''' </summary>
    Public Const ClassId As String = "8DC231B0-10F8-4ED6-B1CF-E88EC1F515E9"
    Public Const InterfaceId As String = "9CB46FE0-DB35-4755-9B01-2BE8B430862A"
    Public Const EventsId As String = "F1C696FF-2128-42D4-8057-EAB25970D8B6"


    Private _SerioveCislo As Long
    Public Property SerioveCislo As Long
        Get
            Return Me._SerioveCislo
        End Get
        Set (value As Long)
            Me._SerioveCislo = value
        End Set
    End Property

    Private _Vydavatel As String
    Public ReadOnly Property Vydavatel As String
        Get
            Return Me._Vydavatel
        End Get
    End Property

    Private _PlatnostDo As Date
    Public ReadOnly Property PlatnostDo As Date
        Get
            Return Me._PlatnostDo
        End Get
    End Property

    Private _OdvolanoOd As Date
    Public ReadOnly Property OdvolanoOd As Date
        Get
            Return Me._OdvolanoOd
        End Get
    End Property

    ''' <summary>
    ''' The public parameterless constructor lets COM clients create the object; all fields keep
    ''' their default values.
    ''' </summary>
    Sub New()
    End Sub

    Friend Sub New(certifikat As RobNetCertifikat)
        With certifikat
            Me._SerioveCislo = Funkce.NaLng(.SerioveCislo)
            Me._Vydavatel = Funkce.NaString(.Vydavatel)
            Me._PlatnostDo = Funkce.NaDatum(.PlatnostDo)
            Me._OdvolanoOd = Funkce.NaDatum(.OdvolanoOd)
        End With
    End Sub

End Class

Friend Class RobCertifikatList

    Friend Shared Function DejPoleCertifikatu(
                        ByVal poleCertifikatu() As RobNetCertifikat) As RobCertifikat()

        ' Starts as a zero-length array, so a Nothing input returns an empty array rather than
        ' Nothing.
        Dim pole(-1) As RobCertifikat
        Dim i As Integer

        If poleCertifikatu IsNot Nothing Then
            ' Resizes to match the input, so three certificates give indices 0 to 2.
            ReDim pole(poleCertifikatu.Length - 1)

            For i = 0 To poleCertifikatu.Length - 1
                pole(i) = New RobCertifikat(poleCertifikatu(i))
            Next i
        End If

        Return pole

    End Function

End Class
