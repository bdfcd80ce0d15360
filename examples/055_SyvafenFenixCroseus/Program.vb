Imports System
Imports Microsoft.VisualBasic

' Does the host's part: creates the connector by its ProgId, sets the owner's IČO, connects with the
' host's ODBC connect string and runs one job.
' Usage: CroseusHost.exe <IČO> "<DSN=...;DATABASE=...;UID=...;PWD=...>" <job> [arguments]
'   settings | echo <text> | prk-po-vn <id> | prk-po-vz <id> | prk-pred-vz <id> | send <EID> | state <EID>
'   attach <EID> <id_soubor> | paid <EID> <yyyy-mm-dd> | unpaid <EID>
Module Program
    <STAThread>
    Function Main(args As String()) As Integer
        Dim connector As Object = CreateObject("Syvafen.Fenix.Croseus.Connector")
        Try
            connector.SetParams(CDbl(args(0)))
            connector.Initialize(args(1), "USP", Environment.UserName)
            Dim result As Object = Nothing
            Select Case args(2)
                Case "settings"
                    Dim userCancel As Boolean
                    connector.ZobrazNastaveni(userCancel)
                Case "echo" : Console.WriteLine(connector.Echo(args(3)))
                Case "prk-po-vn" : result = connector.ZalozitAktualizovatDoklad_PRK_PO_VN(CInt(args(3)), False, Nothing, "", Nothing, "", Nothing)
                Case "prk-po-vz" : result = connector.ZalozitAktualizovatDoklad_PRK_PO_VZ(CInt(args(3)), False, Nothing, "", Nothing, "", Nothing)
                Case "prk-pred-vz" : result = connector.ZalozitAktualizovatDoklad_PRK_PRED_VZ(CInt(args(3)), False, Nothing, "", Nothing, 1)
                Case "send" : result = connector.OdeslatDokladDoSchvalovani(args(3), False)
                Case "state" : result = connector.DejStavDokladu(args(3), False)
                Case "attach" : result = connector.PridatAktualizovatPrilohu(args(3), CInt(args(4)), False)
                Case "paid" : result = connector.NastavDatumUhradyDokladu(args(3), Date.Parse(args(4)), False)
                Case "unpaid" : result = connector.SmazDatumUhradyDokladu(args(3), False)
            End Select
            If result IsNot Nothing Then Console.WriteLine(result.RetCode & " " & result.Message)
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.GetType().Name & ": " & ex.Message)
            Return 1
        End Try
    End Function
End Module
