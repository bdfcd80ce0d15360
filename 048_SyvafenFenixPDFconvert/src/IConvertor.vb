' Declares a COM interface, late-bound through IDispatch, for converting text or RTF files to PDF
' and for building a PDF from string arguments.
Imports System.Runtime.InteropServices

''' <summary>
''' The fixed GUID keeps the interface identity stable for registered COM clients.
''' </summary>
<Guid("87654321-DCBA-1234-ABCD-250186000000")>
<InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
Public Interface IConvertor

   Sub ConvertTxtToPdf(ByVal inputTxt As String, ByVal outputPdf As String)
   Sub ConvertRtfToPdf(ByVal inputRtf As String, ByVal outputPdf As String)
   Sub TestPDF()

   Sub VytvorPDFSestavu(ByVal hlavicka As String, ByVal obsah As String, ByVal paticka As String, ByVal souborCesta As String, ByVal ZobrazitHlaskuNaotevreni As Boolean)
End Interface
