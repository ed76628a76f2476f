Partial Public Class TORROREXMonitorFuncoes

    ''' <summary>
    ''' Encrypts StrCripto when Criptografar is True and decrypts it otherwise, using one
    ''' RFDCripto.Cripto instance for either direction.
    ''' </summary>
    Function FormatCriptoNew(ByVal StrCripto As String, ByVal Criptografar As Boolean) As String
        Dim StrRet As String = ""
        Dim ObjCripto As New RFDCripto.Cripto
        Try
            If Criptografar = True Then
                StrRet = ObjCripto.Criptografar(StrCripto)
            Else
                StrRet = ObjCripto.Descriptografar(StrCripto)
            End If
        Catch ext As Exception

        End Try

        ' After an exception StrRet keeps its initial value, so a failure returns that instead of
        ' throwing.
        Return StrRet
    End Function

End Class
