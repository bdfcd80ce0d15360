' Maps numeric error codes from vault server replies to HRESULT values for COMException.
Namespace Starter
    Friend Class HResults
        Public Const E_FAIL As Integer = &H80004005

        ''' <summary>
        ''' Unknown codes, such as 0 or the fallback 9 that callers use, all fall to E_FAIL.
        ''' </summary>
        Public Shared Function MapCode(code As Integer) As Integer
            Select Case code
                Case 1
                    Return &H80004003
                Case 2
                    Return &H80131509
                Case 3
                    Return &H8007000D
                Case 4
                    Return &H80070057
                Case 5
                    Return &H80070005
                Case Else
                    Return E_FAIL
            End Select
        End Function
    End Class
End Namespace
