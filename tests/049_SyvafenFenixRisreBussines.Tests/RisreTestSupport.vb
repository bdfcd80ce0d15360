Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

' Joins 049's web-service clients to the local RISRE replacement (stubs/049_SyvafenFenixRisreBussines).
Friend Module RisreTestSupport

    Friend ReadOnly Sluzba As New RisreStub.RisreService
    Friend ReadOnly Port As Integer = VolnyPort()
    Friend ReadOnly Podpis As New X509Certificate2(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "podpis.pfx"), "x", X509KeyStorageFlags.Exportable)

    Private ReadOnly Spusteno As New Lazy(Of Boolean)(
        Function()
            Dim t As New Thread(Sub() RisreStub.Program.Spustit(Port, Sluzba)) With {.IsBackground = True}
            t.Start()
            For i As Integer = 1 To 50
                Try
                    Using c As New TcpClient("127.0.0.1", Port)
                        Return True
                    End Using
                Catch ex As SocketException
                    Thread.Sleep(100)
                End Try
            Next
            Return False
        End Function)

    Private Function VolnyPort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Return p
    End Function

    ' The RISRE settings come from the database (uc_param_ico) and are cached in Nastaveni's fields on first
    ' read; a test fills those fields as the first read would: the service URLs, certificate chosen by the
    ' user, signing on, 10 s timeout, no proxy.
    Friend Sub NastavitRisre(Optional urlBase As String = Nothing)
        If urlBase Is Nothing Then
            Xunit.Assert.True(Spusteno.Value)
            urlBase = "http://127.0.0.1:" & Port & "/risre/ws/"
        End If
        Dim risre As Type = GetType(Nastaveni.Risre)
        Nastav(risre, "_UrlBase", urlBase)
        Nastav(risre, "_UrlRezer", urlBase & "B_EKIS_SP_REZ")
        Nastav(risre, "_UrlRezerAkt", urlBase & "B_EKIS_SP_REZ_AKT")
        Nastav(risre, "_UrlRop", urlBase & "B_EKIS_SP_ROP")
        Nastav(risre, "_UrlRopInfo", urlBase & "B_SP_EKIS_ROP")
        Nastav(risre, "_CertJeVDb", "0")
        Nastav(risre, "_SignCert", Nastaveni.Risre.ESignAlgor.RSA_SHA256)
        Nastav(GetType(Nastaveni.Globalni), "_TimeoutCSUIS", CShort(10))
        Nastav(GetType(Nastaveni.Globalni.Proxy), "_UseProxy", "0")
    End Sub

    Private Sub Nastav(t As Type, pole As String, hodnota As Object)
        t.GetField(pole, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, hodnota)
    End Sub

    ' A Friend member of 049, called as 049's own callers call it.
    Friend Function Volat(cil As Object, metoda As String, ParamArray args As Object()) As Object
        Try
            Return cil.GetType().GetMethod(metoda, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(cil, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Friend Function Osoba() As ZodpovednaOsoba
        Return New ZodpovednaOsoba(1, "ZO1", "Jana", "Nová", "jana@example.cz", "123 456 789", "", "účetní",
                                   New UzivatelFenix(1, "jnova", False, ""), False, False, "RIS01")
    End Function

    Friend Function Jednotka() As UcetniJednotka
        Return New UcetniJednotka("12345", "Obec Test")
    End Function

    ' Runs a job the way a user answers its dialogs: the certificate picker gets the test certificate, every
    ' other dialog (processing report, message box) is read and closed. Returns the texts read.
    Friend Function SDialogy(job As Action) As List(Of String)
        Dim texty As New List(Of String)
        Using casovac As New System.Windows.Forms.Timer() With {.Interval = 100}
            AddHandler casovac.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If Not f.Visible Then Continue For
                        If TypeOf f Is frmVyberCert Then
                            DirectCast(f, frmVyberCert).Cert = Podpis
                            f.DialogResult = DialogResult.OK
                        Else
                            texty.Add(TextOvladace(f))
                            f.DialogResult = DialogResult.Cancel
                        End If
                    Next
                End Sub
            casovac.Start()
            job()
        End Using
        Return texty
    End Function

    Private Function TextOvladace(c As Control) As String
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control)().Select(Function(d) TextOvladace(d)))
    End Function
End Module
