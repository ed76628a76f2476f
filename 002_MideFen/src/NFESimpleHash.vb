Imports System.Text
Imports System.Security.Cryptography
Imports System.Web
Imports System.Xml
Imports System.Security

Public Class NFESimpleHash

    ' compute the hash value from the clear text and salt value
    Public Shared Function ComputeHash(ByVal plainText As String, _
                                         ByVal hashAlgorithm As String, _
                                         ByRef RetornoFormatoHexa As Boolean, _
                                         ByVal saltBytes() As Byte, Optional ByVal AssumirSaltBytesDefault As Boolean = True) As Object

        '------------------------------- 
        ' (1) If salt value is not supplied, generate a random value;
        ' otherwise, use a given value. 
        '-------------------------------

        Dim saltBytesUsados() As Byte

        ' Do we need to generate salt bytes?
        If saltBytes Is Nothing Then
            ' Generate a random salt value whose length is between
            ' the minimum and maximum values; minSaltSize and maxSaltSize

            Dim minSaltSize As Integer = 4
            Dim maxSaltSize As Integer = 8

            ' Use a random number generator to compute the salt length.
            Dim random As New Random

            Dim saltSize As Integer = _
                random.Next(minSaltSize, maxSaltSize)

            ' Allocate a byte array; the salt size gives the number
            ' of bytes in the array.
            saltBytesUsados = New Byte(saltSize - 1) {}

            ' Initialize a random number generator.
            Dim rng As New RNGCryptoServiceProvider

            ' Store non-zero pseudo-random values.
            rng.GetNonZeroBytes(saltBytesUsados)
            rng.Dispose()
        Else
            saltBytesUsados = saltBytes
        End If

        ' Convert plain text into a byte array.
        Dim plainTextBytes() As Byte = _
            ASCIIEncoding.ASCII.GetBytes(plainText)

        ' Allocate array, which will store plain text and salt.
        Dim plainTextWithSaltBytes() As Byte = _
                New Byte(plainTextBytes.Length + _
                saltBytesUsados.Length - 1) {}

        ' Copy plain text bytes into resulting array.
        Dim index As Integer
        For index = 0 To plainTextBytes.Length - 1
            plainTextWithSaltBytes(index) = plainTextBytes(index)
        Next index

        ' Append salt bytes to the resulting array.
        For index = 0 To saltBytesUsados.Length - 1
            plainTextWithSaltBytes( _
                plainTextBytes.Length + index) = saltBytesUsados(index)
        Next index


        '------------------------------- 
        ' (2) Initialize the hash object of the desired type.
        '-------------------------------

        'Inicial atribuição de valor caso o formato não esteja especificado corretamente


        If hashAlgorithm Is Nothing Then hashAlgorithm = ""

        ' Make the hash algorithm name upper case.
        Dim hash As HashAlgorithm
        Select Case hashAlgorithm.ToUpper()
            Case "SHA1"
                hash = New SHA1Managed()
            Case "SHA256"
                hash = New SHA256Managed()
            Case "SHA384"
                hash = New SHA384Managed()
            Case "SHA512"
                hash = New SHA512Managed()
            Case Else
                hash = New MD5CryptoServiceProvider
        End Select


        '------------------------------- 
        ' (3) Compute hash value of our plain text.
        '-------------------------------

        ' Compute hash value of the plain text.
        Dim hashBytes() As Byte = hash.ComputeHash(If(saltBytes Is Nothing And Not AssumirSaltBytesDefault, plainTextBytes, plainTextWithSaltBytes))
        hash.Dispose()

        ' Create an array which will hold hash value and original salt.
        Dim hashWithSaltBytes() As Byte = _
                New Byte(hashBytes.Length + _
                saltBytesUsados.Length - 1) {}

        ' Copy hash bytes into resulting array.
        For index = 0 To hashBytes.Length - 1
            hashWithSaltBytes(index) = hashBytes(index)
        Next index

        ' Append salt bytes to the result.
        For index = 0 To saltBytesUsados.Length - 1
            hashWithSaltBytes( _
                hashBytes.Length + index) = _
                    saltBytesUsados(index)
        Next index

        '------------------------------- 
        ' (4) Convert result into a base64-encoded string.
        '-------------------------------

        Dim hashValue As String = ""
        'Convert result into a base64-encoded string.
        Dim hashValueHexa As String = ""
        If saltBytes Is Nothing And Not AssumirSaltBytesDefault Then
            hashValue = Convert.ToBase64String(hashBytes)
            Dim Caracter As String = ""
            For index = 0 To hashBytes.Length - 1
                Caracter = Hex(hashBytes(index))
                If Caracter.Trim.Length = 1 Then Caracter = "0" & Caracter
                hashValueHexa &= Caracter
            Next index

        Else
            ' Convert result into a base64-encoded string.
            hashValue = Convert.ToBase64String(hashWithSaltBytes)

            For index = 0 To hashWithSaltBytes.Length - 1
                hashValueHexa &= Hex(hashWithSaltBytes(index)).PadLeft(2, "0"c)
            Next index
        End If
        ' Return the result.
        If RetornoFormatoHexa = True Then
            Return hashValueHexa.Trim
        Else
            'Retirado Return.ToString() para fazer correção de espaços inicial e fina
            Return hashValue.Trim
        End If

    End Function

    Public Shared Function VerifyHash(ByVal plainText As String, ByVal hashAlgorithm As String, _
                                           ByVal hashValue As String) As Boolean

        '------------------------------ 
        ' (1) Convert base64-encoded hash value into a byte array. 
        '------------------------------ 
        ' Convert result into a base64-encoded string.
        Dim hashWithSaltBytes() As Byte = Convert.FromBase64String(hashValue)

        '------------------------------ 
        ' (2) We must know size of hash (without salt).
        '------------------------------ 

        ' Make sure that hashAlgorithm is uppercase
        If hashAlgorithm Is Nothing Then hashAlgorithm = ""

        ' Make the hash algorithm name upper case.
        Dim hashSizeInBits As Integer
        Select Case hashAlgorithm.ToUpper()
            Case "SHA1"
                hashSizeInBits = 160
            Case "SHA256"
                hashSizeInBits = 256
            Case "SHA384"
                hashSizeInBits = 384
            Case "SHA512"
                hashSizeInBits = 512
            Case Else
                hashSizeInBits = 128 ' must be MD5
        End Select

        ' Convert size of hash from bits to bytes.
        Dim hashSizeInBytes As Integer = hashSizeInBits / 8
        '------------------------------ 
        ' (3) Make sure that the specified hash value is long enough.
        '------------------------------
        If hashWithSaltBytes.Length < hashSizeInBytes Then
            Return False
        End If

        '------------------------------ 
        ' (4) Allocate array to hold original salt bytes retrieved from hash.
        '------------------------------ 
        Dim SaltBytesTamanho As Integer = hashWithSaltBytes.Length - hashSizeInBytes
        Dim saltBytes() As Byte = _
            New Byte(SaltBytesTamanho - 1) {}

        '------------------------------ 
        ' (5) Copy salt from the end of the hash to the new array.
        '------------------------------ 
        Dim index As Integer
        For index = 0 To saltBytes.Length - 1
            saltBytes(index) = hashWithSaltBytes(hashSizeInBytes + index)
        Next

        '------------------------------ 
        ' (6) Compute a new hash string.
        '------------------------------ 
        Dim expectedHashString As String = _
                    ComputeHash( _
                        plainText, _
                        hashAlgorithm, _
                        False, _
                        saltBytes, _
                        True)

        '------------------------------ 
        ' (7) If the computed hash matches the specified hash, 
        ' the plain text value must be correct.
        '------------------------------ 
        Return hashValue = expectedHashString

    End Function


#Region "Exemplo de Utilização"
    Public Shared Sub ExemploUso(ByVal StringParaHash)
        'Exemplo de utlização da Classe e suas Funções
        'Geração do Hash com várias algoritmos
        'Conversão Obrigatória, pois caso contrário virá uma string char por char separados por espaço
        'Isto funciona também em outras funções
        Dim MD5 As String = NFESimpleHash.ComputeHash(CStr(StringParaHash), "MD5", False, Nothing, False)
        Dim SHA1 As String = NFESimpleHash.ComputeHash(CStr(StringParaHash), "SHA1", False, Nothing, False)
        Dim SHA256 As String = NFESimpleHash.ComputeHash(CStr(StringParaHash), "SHA256", False, Nothing, False)
        Dim SHA384 As String = NFESimpleHash.ComputeHash(CStr(StringParaHash), "SHA384", False, Nothing, False)
        Dim SHA512 As String = NFESimpleHash.ComputeHash(CStr(StringParaHash), "SHA512", False, Nothing, False)

        'Verificações.. Retornaram corretos em todos os exemplos
        Dim Comparacao As Boolean
        Comparacao = NFESimpleHash.VerifyHash(CStr(StringParaHash), "MD5", MD5)
        Comparacao.ToString()

        Comparacao = NFESimpleHash.VerifyHash(CStr(StringParaHash), "SHA1", SHA1)
        Comparacao.ToString()

        Comparacao = NFESimpleHash.VerifyHash(CStr(StringParaHash), "SHA256", SHA256)
        Comparacao.ToString()

        Comparacao = NFESimpleHash.VerifyHash(CStr(StringParaHash), "SHA384", SHA384)
        Comparacao.ToString()

        Comparacao = NFESimpleHash.VerifyHash(CStr(StringParaHash), "SHA512", SHA512)
        Comparacao.ToString()
    End Sub
#End Region

#Region "Link Assinatura Digital RSA"
    Public Shared Function TesteRSA(strMensagem As String, ByVal ValorCriterioLocalizacaoCertificado As String, ByVal CriterioLocalizacaoCertificado As NFEAssinaturaDigitalXML.CertificadoCriterio, InteragirOperador As Boolean) As String

        Dim certificado As System.Security.Cryptography.X509Certificates.X509Certificate2 = New System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim OBJCERT = New Certificado

        If CriterioLocalizacaoCertificado = NFEAssinaturaDigitalXML.CertificadoCriterio.PorSubject Then
            certificado = OBJCERT.BuscaCertificadoPorSubject(ValorCriterioLocalizacaoCertificado, InteragirOperador)
        ElseIf CriterioLocalizacaoCertificado = NFEAssinaturaDigitalXML.CertificadoCriterio.PorNroSerial Then
            certificado = OBJCERT.BuscaCertificadoPorNroSerie(ValorCriterioLocalizacaoCertificado, InteragirOperador)
        End If

        If certificado Is Nothing Then Throw New Exception("Certificado Digital não encontrado")
        If Not certificado.HasPrivateKey() Then Throw New Exception("Certificado Digital deve possuir chave privada.")

        ' Cria objeto Reference, necessário para especificar qual parte do XML deve ser assinada
        Dim reference As System.Security.Cryptography.Xml.Reference = New System.Security.Cryptography.Xml.Reference()

        reference.Uri = strMensagem

        ' Adiciona transformação à URI acima cuja ação esperada é retirar a assinatura digital
        ' (padrão para todos os documentos assinados).
        reference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigEnvelopedSignatureTransform())

        ' Adiciona transformação à URI acima cuja ação esperada é canonizar o texto XML antes de assinar.
        reference.AddTransform(New System.Security.Cryptography.Xml.XmlDsigC14NTransform())

        ' Cria um novo documento XML e assina a primeira URI de todo o documento.
        ' -OU-
        ' Carrega um documento pré-existente e ajusta a URI para a parte do XML a ser assinada.
        Dim xmlDigitalSignature As New System.Xml.XmlDocument()

        ' Cria um objeto SignedXml, especifica a URI que deve ser assinada e assina a URI especificada.
        ' Para enviar ao NFE, serializar o objeto SignedXml e gravar em disco.

        Dim signedXml As System.Security.Cryptography.Xml.SignedXml = New System.Security.Cryptography.Xml.SignedXml(xmlDigitalSignature)

        ' Adiciona a chave privada do certificado digital à assinatura

        signedXml.SigningKey = certificado.PrivateKey

        ' Adiciona a referência (especificada acima) à assinatura
        signedXml.AddReference(reference)

        ' Calcula a assinatura digital 

        signedXml.ComputeSignature()
        Return ""


    End Function

    Public Shared Function Encriptar(strMensagem As String) As String

        Dim cspp As System.Security.Cryptography.CspParameters = New System.Security.Cryptography.CspParameters
        cspp.Flags = System.Security.Cryptography.CspProviderFlags.UseExistingKey

        MsgBox(cspp.KeyNumber)
        MsgBox(cspp.KeyContainerName)

        ' Chave de criptografia
        Dim PrivKey, PubKey As String
        Dim RSA0 As New System.Security.Cryptography.RSACryptoServiceProvider
        ' Pegando a chave pública
        PubKey = RSA0.ToXmlString(False)
        ' Pegando a chave privada, para descriptografar
        PrivKey = RSA0.ToXmlString(True)
        ' OK, para teste, vamos usar apenas uma chave, posso também usar uma chave carregdo do certificado
        ' Para encriptacao, vamos usar a chave pública
        Dim RSA2 As Object = New System.Security.Cryptography.RSACryptoServiceProvider(cspp)
        RSA2.FromXmlString(PubKey)
        Dim textoCriptografado As String
        Dim textoDescriptografado As String
        Dim textoCriptografadoBytes As Byte()
        Dim textoCriptografadoBytes2 As Byte()
        ' Encriptando o texto
        textoCriptografadoBytes = RSA2.Encrypt(System.Text.Encoding.ASCII.GetBytes(strMensagem), False)
        ' Convertendo para string
        textoCriptografado = Convert.ToBase64String(textoCriptografadoBytes)
        MsgBox("Texto original criptografado: " & strMensagem)
        ' Para desencriptação, vamos usar a chave privada
        Dim RSA3 As New System.Security.Cryptography.RSACryptoServiceProvider
        RSA3.FromXmlString(PrivKey)
        ' Desincriptando
        textoCriptografadoBytes2 = RSA3.Decrypt(Convert.FromBase64String(textoCriptografado), False)
        textoDescriptografado = System.Text.Encoding.ASCII.GetString(textoCriptografadoBytes2)
        ' Minha nossa, qual o gasto com memoria! Mas vamos exibir o resultado para enteder
        MsgBox("Texto criptografado / descriptografado: " & textoDescriptografado)
        Return textoCriptografado

    End Function

    Public Function TesteGeracaoQRCode() As String

        'chNFe - Chave de acesso da NF-e (44 posições)
        'nVersao - Versão do arquivo (3 posições)
        'tpAmb - Tipo do Ambiente (1-produção | 2-homologação)
        'cDest - CNPJ ou CPF do destinatário ou remetente se a operação for de entrada (número | 14 posições ou 11 posições). Para evitar parametros opcionais, poderão ser informado zeros.
        'dhEmi – Data e hora de emissão (AAAA-MM-DDTHH:MM:SS-3:00) - Campo “dhEmi” da NF-e.
        'vNF – Valor Total da NF-e - Campo “vNF” da NF-e.
        'vICMS - Valor Total do ICMS - Campo “vICMS” da NF-e
        'digVal - Digest Value da NF-e processada. Utilizar o digest Value do XML que foi processado. O hash em base64 é calculado com o algoritmo SHA-1 convertido para caracteres hexadecimais (40 posições).
        Dim UrlConsultaQrCode As String = "http://www.nfe.se.gov.br/portal/consultarNFCe.jsp"
        Dim chNFe As String = "43120910585504000174650010000000541123456781"
        Dim nVersao As String = "100"
        Dim tpAmb As String = "1"



        Dim cDest As String = "43.708.379/0064-85"
        cDest = cDest.Replace(".", "").Replace("/", "").Replace("-", "")
        Dim dhEmi As String = "2012-09-27T16:20:34-03:00"
        Dim vNF As String = "1000.00"
        Dim vICMS As String = "180.00"
        Dim digVal As Object = "72qQa+b0taoQO9fAJwfdlXuqQv8="
        Dim cIdToken As String = "000001"
        Dim chave As String = "CSC-TOKEN-PLACEHOLDER"
        Dim enc As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
        Dim b() As Byte
        b = enc.GetBytes(CStr(dhEmi))
        Dim d1 As String = ""
        Dim c As Integer
        For c = 0 To b.Length - 1
            d1 = d1 & Hex(b(c))
        Next
        d1 = d1.ToLower
        b = enc.GetBytes(digVal)
        Dim digVal1 As String = ""
        For c = 0 To b.Length - 1
            digVal1 = digVal1 & Hex(b(c))
        Next

        Dim parametros As String = ""
        parametros = "chNFe=43120910585504000174650010000000541123456781"
        parametros = parametros & "&nVersao=" & nVersao
        parametros = parametros & "&tpAmb=" & tpAmb
        parametros = parametros & "&cDest=" & cDest
        parametros = parametros & "&dhEmi=" & d1
        parametros = parametros & "&vNF=" & vNF
        parametros = parametros & "&vICMS=" & vICMS
        parametros = parametros & "&digVal=" & digVal1
        parametros = parametros & "&cIdToken=" & cIdToken
        Dim key As String = parametros & chave

        Dim vetor(3) As Byte
        vetor(0) = CStr("1")
        vetor(1) = CStr("3")
        vetor(2) = CStr("4")
        vetor(3) = CStr("5")
        Dim cHashQRCode As String = ComputeHash(key, "SHA1", True, vetor, False)

        Dim linkqrcode2 As String = ""
        linkqrcode2 = linkqrcode2 & UrlConsultaQrCode
        linkqrcode2 = linkqrcode2 & "?" & parametros
        linkqrcode2 = linkqrcode2 & "&cHashQRCode=" & cHashQRCode

        Return linkqrcode2


    End Function
#End Region

End Class
