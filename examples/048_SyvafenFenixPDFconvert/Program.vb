' Host example for 048: does the host's part, creating the convertor by ProgId.
'   txt <input.txt> <output.pdf>
'   rtf <input.rtf> <output.pdf>
'   test                                         writes TestPDF.pdf into the current folder
'   sestava <header.txt> <body.txt> <footer text> <output.pdf> [ask]
'                                                a report from the files' text (CRLF lines, mini-markup)
Module Program

    <STAThread>
    Function Main(args As String()) As Integer
        Dim convertor As Object = CreateObject("Syvafen.Fenix.PDFconvert.Convertor")
        Select Case args(0)
            Case "txt" : convertor.ConvertTxtToPdf(args(1), args(2))
            Case "rtf" : convertor.ConvertRtfToPdf(args(1), args(2))
            Case "test" : convertor.TestPDF()
            Case "sestava"
                convertor.VytvorPDFSestavu(IO.File.ReadAllText(args(1)), IO.File.ReadAllText(args(2)), args(3), args(4), args.Length > 5 AndAlso args(5) = "ask")
        End Select
        Return 0
    End Function
End Module
