Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.Windows.Forms.Application
Imports System.Globalization
Imports FirebirdSql.Data.FirebirdClient
Imports Microsoft.Reporting.WinForms

Module Module1

    ''' <summary>
    ''' Appended to passPhrase below, so it is part of the TripleDES key; changing it means strings
    ''' encrypted under the old value no longer decrypt, and DescriptografarString then returns
    ''' String.Empty whenever decryption throws.
    ''' </summary>
    Public strVersao As String = "v.4 1914"
    Public formLoading As Boolean = True
    Public reciboSelecionado As Boolean
    Public reciboPorPeriodo As Boolean
    Public intIdRecibo As Integer = -1
    Public intMaxNumRecibo As Integer
    Public intNumRecibo As Integer

    Public strConfigFile As String = "ereConfig.txt"
    Public strEnderecoServer As String = String.Empty
    Public strMinMax As String = "Normal"
    Public xOrigem As Integer = 0
    Public yOrigem As Integer = 0
    Public wSize As Integer = 970
    Public hSize As Integer = 720
    Public prnPrinter As String = "Fiscal"
    Public prnFonte As Integer = 6
    Public prnLarguraPapel As Integer = 80
    Public arrConfig() As String

    Public strPathReport As String

    Public shareShow As Boolean
    Public addClique As Boolean
    Public strNomeEmpresaStandard As String = "eRecibo - em Teste"
    Public strEquipamento As String
    Public strPrograma As String = "Teste"
    Public diaExpira As DateTime
    ''' <summary>
    ''' Its UTF-8 bytes are hashed with MD5 to form the key in both CriptografarString and
    ''' DescriptografarString, so both sides must see the same value, strVersao suffix included.
    ''' </summary>
    Public passPhrase As String = "<PASS_PHRASE>" & strVersao
    Public strNumeroSerial As String
    Public serialValido As Boolean
    ''' <summary>
    ''' Indexed by the two-digit program code taken from a serial key, so code "06" selects
    ''' "eRecibo"; only codes 0 to 9 exist, and the serial parsers catch the out-of-range exception
    ''' and fall back to "Teste".
    ''' </summary>
    Public arrPrograma() As String = {"Teste", "EstoqueCupom", "AgendaFiado", "LivroCaixaRF", "CadastroMax", "ApostaMax", "eRecibo", "sem uso", "sem uso", "sem uso"}
    Public strServidorCliente As String
    ''' <summary>
    ''' Fallback password returned by the password readers when a password file is missing,
    ''' unreadable or decodes to nothing, and the value written when LerCriarSenhaCripto or
    ''' LerCriarSenha5 first creates its file.
    ''' </summary>
    Public strSenhaMaster As String = "<MASTER_PASSWORD>"
    Public arrSenha() As Integer = New Integer(2) {}
    ''' <summary>
    ''' Serial that VerificarAuthorDll starts from, and falls back to when author.dll holds no
    ''' serial beginning with "CX".
    ''' </summary>
    Public strSerialStandard As String = "CX12345678"
    ''' <summary>
    ''' Installation number substituted when writing the ethere.dll or cadthor.dll counter file
    ''' fails.
    ''' </summary>
    Public strNumInstalacaoStandard As String = "123456"
    ''' <summary>
    ''' Trial limit: the checks block only when the stored count is strictly greater, so with 30 a
    ''' count of 30 still passes and 31 blocks; setting strCliquesPermitidos to cliquesPermitidos +
    ''' 1 is how the failure paths force the block.
    ''' </summary>
    Public cliquesPermitidos As Integer = 30
    ''' <summary>
    ''' Text form of the current use count; every check parses it with Integer.TryParse, which
    ''' yields 0 for text that is not a plain integer.
    ''' </summary>
    Public strCliquesPermitidos As String
    Public strPathFoto As String
    Public strPathLogo As String

    Public sConnString As String
    ''' <summary>
    ''' Single connection shared by every database method; each opens it and closes it in Finally,
    ''' so these calls must not be nested, because FbConnection.Open on an already open connection
    ''' throws.
    ''' </summary>
    Public conexaoFB As New FbConnection
    ''' <summary>
    ''' Shared adapter: each Preencher method assigns its own SelectCommand right before Fill, so it
    ''' always holds the last caller's query.
    ''' </summary>
    Public objAdaptador As New FbDataAdapter
    ''' <summary>
    ''' pt-BR formatting, which uses a comma as decimal separator and a period between thousands.
    ''' </summary>
    Public nfi As NumberFormatInfo = New CultureInfo("pt-BR", False).NumberFormat
    ''' <summary>
    ''' The Preencher methods clear a DataSet's tables before filling it, because Fill into an
    ''' existing table of the same name would append the new rows to the old ones instead of
    ''' replacing them.
    ''' </summary>
    Public dSetCliente As New DataSet
    Public dSetClienteShort As New DataSet
    Public dSetFornecedor As New DataSet
    Public dSetClienteFornecedor As New DataSet
    Public dSetEmpresa As New DataSet
    Public dSetTotais As New DataSet
    Public dSetEmail As New DataSet
    Public dSetRecibo As New DataSet
    Public dSetReciboShort As New DataSet
    Public dSetReciboReport As New DataSet

    Public strNumeroInstalacaoAuthor As String
    Public strNumeroInstalacaoCADthor As String
    Public senhaValidada As Boolean
    Public dadosEmail_validados As Boolean
    Public intIdCliente As Integer

    Public arrRecibo(4) As String
    Public arrDiasDoMes() As Integer = {31, 28, 31, 30, 31, 30, 31, 31, 30, 31, 30, 31}
    Public arrNomeMes() As String = {"Janeiro", "Fevereiro", "Março", "Abril", "Maio", "Junho", "Julho", "Agosto", "Setembro", "Outubro", "Novembro", "Dezembro"}
    ''' <summary>
    ''' Ten two-character tokens, where the token at index d stands for digit d in
    ''' CriptografarNumero and DescriptografarNumero; the tokens differ even ignoring case, which
    ''' matters because Option Compare Text makes the lookup case-insensitive.
    ''' </summary>
    Public arrCifra() As String = {"3h", "f0", "E3", "f1", "fA", "EA", "3E", "0A", "1E", "E1"}
    Public dsetcadastro As New DataSet
    Public frmCalend As New frmCalendario
    Public rchDia As New RichTextBox

    Public dSetMovimento As New DataSet
    Public dSetNewMovimento As New DataSet
    Public dSetRelatorio As New DataSet
    Public dSetDialog As New DataSet
    Public dSetPagamento As New DataSet
    Public dSetItem As New DataSet
    Public dSetConfig As New DataSet

    Public frmS As New frmSobre()
    Public intIdConta As Integer
    Public intRowClicada As Integer
    Public intIdMovimento As Integer
    Public intIdPagamento As Long
    Public intIndexItem As Integer
    Public intIdItem As Long
    Public novaCompra As Boolean
    Public novoMovimento As Boolean
    Public novoPagamento As Boolean
    Public movimentoSelecionado As Boolean
    Public novoCadastro As Boolean
    Public cadastroModificado As Boolean
    Public clienteRecemIncluido As Boolean
    Public cmbNomeClique As Boolean
    Public senhaMasterOk As Boolean
    Public NotClickGridItem As Boolean

    Public intTemp As Integer
    Public strTemp As String
    Public dblSaldo As Double
    Public dteInicial As DateTime
    Public dteFinal As DateTime

    Public reportTitulo As String = String.Empty
    Public reportIndex As Byte
    Public reportClienteCod As Long
    Public reportClienteNome As String
    Public reportClienteEndereco As String
    Public reportClienteCpf As String

    Public strNomeEmpresa As String
    Public strEndEmpresa As String
    Public strCnpjEmpresa As String
    Public strCidadeEmpresa As String
    Public strTelEmpresa As String

    Public strNomeCliente As String = String.Empty
    Public strCpfCliente As String = String.Empty
    Public strNumRecibo As String = String.Empty
    Public strServidor As String = String.Empty

    Public MatchEmailPattern As String = "([a-zA-Z0-9_\-\.]+)@((\[[0-9]{1,3}" & _
                                   "\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([a-zA-Z0-9\-]+\" & _
                                   ".)+))([a-zA-Z]{2,4}|[0-9]{1,3})"

    Sub Main()
    End Sub

    ''' <summary>
    ''' Encrypts Message with TripleDES in ECB mode under a key derived from passPhrase and returns
    ''' Base64; DescriptografarString reverses it only with identical key derivation, mode and
    ''' padding. There is no Catch, so an encryption failure reaches the caller after Finally clears
    ''' the objects, and a Nothing Message fails in UTF8Encoding.GetBytes before the Try.
    ''' </summary>
    Public Function CriptografarString(ByVal Message As String) As String

        Dim Results() As Byte

        ' Step 1. We hash the pass phrase using MD5
        ' We use the MD5 hash generator as the result is a 128 bit byte array
        ' which is a valid length for the TripleDES encoder we use below

        Dim utf8 As New UTF8Encoding
        Dim HashProvider As New MD5CryptoServiceProvider
        ' MD5 always yields 16 bytes, a length TripleDES accepts as a two-part key, so a
        ' passPhrase of any length produces a usable key.
        Dim TDESKey As Byte() = HashProvider.ComputeHash(utf8.GetBytes(passPhrase))

        ' Step 2. Create a new TripleDESCryptoServiceProvider object
        Dim TDESAlgorithm As New TripleDESCryptoServiceProvider

        ' Step 3. Setup the encoder
        TDESAlgorithm.Key = TDESKey
        ' ECB uses no IV, so the same plaintext always encrypts to the same Base64 text.
        TDESAlgorithm.Mode = CipherMode.ECB
        TDESAlgorithm.Padding = PaddingMode.PKCS7

        ' Step 4. Convert the input string to a byte[]
        Dim DataToEncrypt As Byte() = utf8.GetBytes(Message)

        ' Step 5. Attempt to encrypt the string
        Try
            Dim Encryptor As ICryptoTransform = TDESAlgorithm.CreateEncryptor
            ' One call encrypts the whole buffer; PKCS7 pads up to the 8-byte block size, so 10
            ' input bytes become 16 output bytes and 24 Base64 characters, while a 16-byte input
            ' gains a full extra block and becomes 24 bytes.
            Results = Encryptor.TransformFinalBlock(DataToEncrypt, 0, DataToEncrypt.Length)
        Finally
            ' Clear the TripleDES and hash objects.
            TDESAlgorithm.Clear()
            HashProvider.Clear()
        End Try

        ' Step 6. Return the encrypted string as a base64 encoded string
        Return Convert.ToBase64String(Results)

    End Function
    ''' <summary>
    ''' Inverse of CriptografarString; returns String.Empty instead of throwing when Message is not
    ''' Base64 or cannot be decrypted, and the serial and password readers treat that empty result
    ''' as no valid value.
    ''' </summary>
    Public Function DescriptografarString(ByVal Message As String) As String

        Dim Results() As Byte

        ' Step 1. We hash the pass phrase using MD5
        ' We use the MD5 hash generator as the result is a 128 bit byte array
        ' which is a valid length for the TripleDES encoder we use below
        Try
            ' Trial decode only: a FormatException for non-Base64 text, or an
            ' ArgumentNullException for Nothing, returns String.Empty before any crypto object is
            ' built.
            Convert.FromBase64String(Message)
        Catch exUTF8 As Exception
            Return String.Empty
        End Try

        Dim utf8 As New UTF8Encoding()
        Dim HashProvider As New MD5CryptoServiceProvider()
        ' Must derive the key exactly as CriptografarString does, or every decryption fails.
        Dim TDESKey As Byte() = HashProvider.ComputeHash(utf8.GetBytes(passPhrase))

        Dim TDESAlgorithm As New TripleDESCryptoServiceProvider()

        ' Step 3. Setup the decoder
        TDESAlgorithm.Key = TDESKey
        TDESAlgorithm.Mode = CipherMode.ECB
        TDESAlgorithm.Padding = PaddingMode.PKCS7
        ' Step 4. Convert the input string to a byte[]
        Dim DataToDecrypt As Byte() = Convert.FromBase64String(Message)

        ' Step 5. Attempt to decrypt the string
        Try
            Dim Decryptor As ICryptoTransform = TDESAlgorithm.CreateDecryptor()
            ' A wrong key or damaged data usually shows up as a padding error caught below;
            ' Finally still clears the objects before the empty string is returned.
            Results = Decryptor.TransformFinalBlock(DataToDecrypt, 0, DataToDecrypt.Length)
        Catch exCrypt As Exception
            Return String.Empty
        Finally
            ' Clear the TripleDES and hash objects.
            TDESAlgorithm.Clear()
            HashProvider.Clear()
        End Try
        ' Decodes the plaintext as UTF-8, matching the encoding CriptografarString used.
        Return utf8.GetString(Results)

    End Function
    ''' <summary>
    ''' Returns the password stored encrypted in autorec.dll next to the executable; when the file
    ''' is absent it first writes strSenhaMaster there in encrypted form and returns it, so after
    ''' the first run the file exists.
    ''' </summary>
    Public Function LerCriarSenhaCripto() As String

        Dim fileSenhaEnc As String = Windows.Forms.Application.StartupPath & "\autorec.dll"
        Dim fileSenha As New FileInfo(fileSenhaEnc)
        Dim objStreamReader As StreamReader
        Dim strLine As String = String.Empty
        If fileSenha.Exists = False Then

            ' The Boolean result is not checked, so strSenhaMaster is returned even if the write
            ' failed; an error opening the file, however, throws out of CriarArquivoSenhaCripto.
            CriarArquivoSenhaCripto(strSenhaMaster)
            Return strSenhaMaster

        Else
            Dim strSenhaCripto As String
            ' LerSenhaCripto returns String.Empty when the line cannot be decrypted, and that
            ' empty value is passed on unchanged.
            strSenhaCripto = LerSenhaCripto()
            Return strSenhaCripto
        End If

    End Function
    ''' <summary>
    ''' Encrypts strSenha and replaces autorec.dll with that single Base64 line; FileMode.Create
    ''' truncates an existing file.
    ''' </summary>
    Public Function CriarArquivoSenhaCripto(strSenha As String) As Boolean

        Dim fileSenhaCripto As String
        Dim fileSenha As FileInfo
        Dim objStreamWriter As StreamWriter
        Dim objFileStream As FileStream

        Dim strSenhaEnc As String
        strSenhaEnc = CriptografarString(strSenha)

        Dim strPath As String = Windows.Forms.Application.StartupPath
        fileSenhaCripto = strPath & "\autorec.dll"

        fileSenha = New FileInfo(fileSenhaCripto)

        ' Opening happens outside the Try, so an access error here propagates; False is returned
        ' only when WriteLine throws.
        objFileStream = New FileStream(fileSenhaCripto, FileMode.Create, FileAccess.Write)
        objStreamWriter = New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(strSenhaEnc)
        Catch Ex As Exception
            Return False
        Finally
            objStreamWriter.Close()
            objFileStream.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Reads the first line of autorec.dll and returns it decrypted; returns strSenhaMaster when
    ''' the file cannot be opened, and deletes the file and returns strSenhaMaster when reading it
    ''' throws.
    ''' </summary>
    Public Function LerSenhaCripto() As String

        Dim strPathFileSenha As String = Windows.Forms.Application.StartupPath & "\autorec.dll"
        Dim strSenhaDescripto As String = String.Empty
        Dim objStreamReader As StreamReader
        Dim strLine As String = String.Empty
        Dim fDeletarAnterior As Boolean
        Try

            objStreamReader = New StreamReader(strPathFileSenha, Encoding.UTF8, False)

            Try
                strLine = objStreamReader.ReadLine

                ' An undecryptable line does not throw here: DescriptografarString turns it, and
                ' the Nothing that ReadLine gives for an empty file, into String.Empty, which is
                ' returned.
                strSenhaDescripto = DescriptografarString(strLine)
                Return strSenhaDescripto
            Catch Ex As Exception
                fDeletarAnterior = True
            Finally
                objStreamReader.Close()
            End Try

        Catch Ex As Exception

            ' Reached when the StreamReader cannot be built, for example for a missing file; the
            ' file is left alone.
            Return strSenhaMaster
        End Try
        ' se chegou aqui, pode tentar deletar.
        If fDeletarAnterior = True Then
            Try
                My.Computer.FileSystem.DeleteFile(strPathFileSenha)
            Catch Exe As Exception
            End Try
        End If
        Return strSenhaMaster
    End Function
    ''' <summary>
    ''' Stores strSenha in autor.dll as hex, two digits per character for codes from &amp;H10 up
    ''' since Hex does not zero-pad, which is the format LerSenha and LerSenha5 decode.
    ''' </summary>
    Public Function CriarArquivoSenha2_OLD(strSenha As String) As Boolean

        Dim strHex As String = String.Empty
        Dim i As Integer

        For i = 1 To Len(strSenha)
            ' Each character becomes its code in hex, so "ab" gives "6162".
            strHex = strHex & Hex(Asc(Mid(strSenha, i, 1)))
        Next i

        Dim fileSenha As String
        Dim filer As FileInfo
        Dim objStreamWriter As StreamWriter
        Dim objFileStream As FileStream

        fileSenha = Windows.Forms.Application.StartupPath & "\autor.dll"

        filer = New FileInfo(fileSenha)

        objFileStream = New FileStream(fileSenha, FileMode.Create, FileAccess.Write)
        objStreamWriter = New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(strHex)
        Catch Ex As Exception
            Return False
        Finally
            ' Closing the StreamWriter also closes objFileStream.
            objStreamWriter.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Strips everything but digits from strValor through RetiraFormatacao and appends Digito once,
    ''' so ("5", "1.234-") returns "12345"; separators in strValor are not kept in the result.
    ''' </summary>
    Public Function InsereDigito(Digito As Char, strValor As String) As String
        '=============== A string RESULTADO deste FUNCTION não perde sua formatação
        Dim Resultado As String, Tam As Integer

        Resultado = RetiraFormatacao(strValor)
        Tam = Resultado.Length
        ' Padding to Tam + 1 adds exactly one copy of Digito.
        Resultado = Resultado.PadRight(Tam + 1, Digito)
        Return Resultado
    End Function
    ''' <summary>
    ''' Returns only the characters of Valor that Integer.Parse accepts, in their order, so
    ''' "123.456.789-09" becomes "12345678909"; a Nothing Valor throws on .Length.
    ''' </summary>
    Public Function RetiraFormatacao(Valor As String) As String

        'Acrescenta todos os numeros de Valor

        Dim StrSemFormat As String = String.Empty
        Dim StrFormatada As String
        Dim chrCaracter As Char
        Dim i As Integer

        StrFormatada = Valor
        For i = 0 To StrFormatada.Length - 1
            chrCaracter = Convert.ToChar(StrFormatada.Substring(i, 1))
            Try
                ' Parse throws on separators, letters and spaces; the exception is swallowed,
                ' which is how those characters get dropped.
                Dim num As Integer = Integer.Parse(chrCaracter)
                StrSemFormat = StrSemFormat & chrCaracter
            Catch e As Exception
            End Try
        Next i
        Return StrSemFormat

    End Function
    ''' <summary>
    ''' When the key code equals Keys.Enter it sends a Tab keystroke, moving focus to the next
    ''' control in tab order; any other key is left alone, and intTecla is never modified.
    ''' </summary>
    Public Sub EnterKey(ByRef intTecla As Short)
        If intTecla = Keys.Enter Then
            SendKeys.Send("{TAB}")
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Reads the first line of author.dll as a hexadecimal number and accepts it when that number
    ''' minus 20 is an exact multiple of the constant below; a missing file, an empty line or text
    ''' that is not hex returns False.
    ''' </summary>
    Public Function ValidaKey() As Boolean
        Dim strPath As String = Windows.Forms.Application.StartupPath
        Dim strFile As String = strPath & "\author.dll"

        Dim fileKey As New FileInfo(strFile)

        If fileKey.Exists = False Then
            Return False
        Else
            Dim objReader As StreamReader
            Dim strLinha1 As String = String.Empty
            Dim lngKey As Long
            Dim strConstante As String
            Dim lngConstante As Long
            Dim lngResto As Long

            Try
                objReader = New StreamReader(strFile, System.Text.Encoding.Default, False)
                Try
                    strLinha1 = objReader.ReadLine()
                    strLinha1 = Trim(strLinha1)
                    If Len(strLinha1) <= 0 Then
                        Return False
                    End If
                    ' CLng reads the "&H" prefix as hexadecimal, so the line must hold plain hex
                    ' digits only.
                    strLinha1 = "&H" + strLinha1
                    lngKey = CLng(strLinha1)
                Catch Ex As Exception
                    Return False
                Finally
                    objReader.Close()
                End Try

            Catch Ex As Exception
                Return False
            End Try
            lngKey = lngKey - 20
            strConstante = "&H73726D6E"
            lngConstante = CLng(strConstante)
            ' A line whose value is exactly 20 gives 0 after the subtraction, and 0 Mod anything
            ' is 0, so it passes; so does 20 plus any multiple of the constant.
            lngResto = lngKey Mod lngConstante
            If lngResto = 0 Then
                Return True
            Else
                Return False
            End If
        End If

    End Function
    Public Sub CodigoNaoUsado()
    End Sub
    ''' <summary>
    ''' Accepts the box's date only if every required mask position is filled, the text parses as a
    ''' date and it is not after now; each rejection shows a message box. The box's TextMaskFormat
    ''' stays IncludePromptAndLiterals afterwards.
    ''' </summary>
    Public Function ValidaDia(mskTexto As MaskedTextBox) As Boolean

        With mskTexto
            ' The separators must be in .Text for IsDate and DateValue to read it as a date.
            .TextMaskFormat = MaskFormat.IncludePromptAndLiterals
            ' MaskCompleted and IsDate, not ValidateText, which throws NotImplementedException under Mono.
            If .MaskCompleted = False OrElse IsDate(.Text) = False Then
                MsgBox("Data não está no formato válido.", MsgBoxStyle.Critical, "Corrigir data...")
                Return False
            Else
                Dim dataValidar As DateTime
                dataValidar = DateValue(.Text)
                ' DateValue carries no time of day while Now does, so today's date passes and only
                ' later days are rejected; parsing follows the current culture.
                If dataValidar > Now Then
                    MsgBox("Data  maior que hoje.", MsgBoxStyle.Critical, "Data incorreta...")
                    Return False
                Else
                    Return True
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' Checks the two CPF check digits, showing a message box when they do not match or fewer than
    ''' 11 digits are present. Each digit is weighted by its position, and the sum Mod 11, with 10
    ''' mapped to 0, is the check digit. For 111.444.777-35 the sums are 234 and 225, whose
    ''' remainders 3 and 5 give "35", a match.
    ''' </summary>
    Public Function ValidaCPF(mskTexto As MaskedTextBox) As Boolean

        '============ Formato de cpf: 123.456.789-90
        Dim strCpfDigit10 As String
        Dim strCpfDigit11 As String
        Dim strCPF As String
        Dim intCount As Integer
        Dim intNum As Integer
        Dim intMult As Integer
        Dim intSum As Integer
        Dim intMod As Integer
        Dim intResto As Integer
        Dim strChar As String
        Dim intValue As Integer
        Dim intProd As Integer
        Dim strCpfDigit As String
        Dim strDigit As String

        ' Removes dots, dash and prompt characters so strCPF holds bare digits; TextMaskFormat
        ' stays changed after the call.
        mskTexto.TextMaskFormat = MaskFormat.ExcludePromptAndLiterals
        strCPF = Trim(mskTexto.Text)
        If strCPF.Length < 11 Then
            MsgBox("CPF inválido.", MsgBoxStyle.Critical, "CPF incorreto...")
            Return False
        End If

        intSum = 0
        intMult = 9
        intMod = 0
        intResto = 0

        ' First check digit: the nine digits before the last two, the rightmost of them weighted 9
        ' and the leftmost 1.
        For intCount = strCPF.Length - 3 To 0 Step -1
            strChar = strCPF.Substring(intCount, 1)
            intValue = Convert.ToInt32(strChar)
            intProd = 0
            intProd = intValue * intMult
            intSum = intSum + intProd
            intMult = intMult - 1
        Next
        intMod = intSum Mod 11
        If intMod > 9 Then
            intMod = 0
        End If

        intSum = 0
        intMult = 9

        ' Second check digit: the first ten digits, weighted 9 down to 0, so the very first digit
        ' contributes nothing.
        For intCount = strCPF.Length - 2 To 0 Step -1
            strChar = strCPF.Substring(intCount, 1)
            intValue = Convert.ToInt32(strChar)
            intProd = 0
            intProd = intValue * intMult
            intSum = intSum + intProd
            intMult = intMult - 1
        Next
        intResto = intSum Mod 11

        If intResto > 9 Then
            intResto = 0
        End If
        strCpfDigit = CStr(intMod) + CStr(intResto)
        ' The last two characters of the input are the check digits compared with the computed
        ' pair.
        strDigit = strCPF.Substring(strCPF.Length - 2, 2)
        If strCpfDigit <> strDigit Then
            MsgBox("CPF inválido.", MsgBoxStyle.Critical, "CPF incorreto...")
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' My.Computer.Network.IsAvailable reports whether any network connection is up; it does not
    ''' test that an internet host can be reached.
    ''' </summary>
    Public Function VerConexao() As Boolean
        Dim connAvail As Boolean = My.Computer.Network.IsAvailable
        If connAvail = False Then
            MsgBox("Por favor, conectar à Internet.", MsgBoxStyle.Information, "Sem conexão...")
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same unpadded hex encoding as the password files, each character's code in hex, so "12"
    ''' gives "3132".
    ''' </summary>
    Public Function CodificarStringHex(strCod As String) As String
        Dim strHex As String = String.Empty
        Dim i As Integer
        Dim max As Integer = strCod.Length
        For i = 1 To max
            strHex = strHex & Hex(Asc(Mid(strCod, i, 1)))
        Next i
        Return strHex
    End Function
    ''' <summary>
    ''' Inserts an item and returns its IdItem, read as MAX(IdItem) by a second command after the
    ''' insert; returns -1 after a message box when the insert affects other than one row or either
    ''' command fails. The value is the new row's id only if no other insert into item lands between
    ''' the two commands.
    ''' </summary>
    Public Function SalvarNovoItem(ByVal nome As String, ByVal valor As String) As Long
        Dim strSql As String = "INSERT INTO item ( NomeItem, ValorItem ) VALUES (@parNomeItem, @parValorItem)"
        Dim newItem As New FbCommand(strSql, conexaoFB)
        newItem.Parameters.Add("@parNomeItem", FbDbType.VarChar, 45).Value = nome
        ' CSng parses valor with the current culture and runs before the Try, so text that is not
        ' a number throws to the caller; the value is also narrowed to Single precision.
        newItem.Parameters.Add("@parValorItem", FbDbType.Double).Value = CSng(valor)
        Try
            conexaoFB.Open()
            Dim intRecordsAffected As Integer = newItem.ExecuteNonQuery
            If intRecordsAffected <> 1 Then
                MsgBox("Item  NÃO foi incluído.", MsgBoxStyle.Information, "ERRO...")
                Return -1
            End If
        Catch E As Exception
            MsgBox("ERRO de acesso ao banco de dados." & vbCrLf & E.Message & vbCrLf & _
                   "Item não foi incluido." & vbCrLf & _
                   "Aviso ao administrador: -SalvarNovoItem-", MsgBoxStyle.Critical, "ERRO...")
            Return -1
        Finally
            ' Closing between the two commands keeps the second Open from finding the connection
            ' already open.
            conexaoFB.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
        Dim strSQL1 As String
        strSQL1 = "SELECT MAX(IdItem) FROM item"
        Dim command1 As FbCommand
        command1 = New FbCommand(strSQL1, conexaoFB)
        Try
            conexaoFB.Open()
            ' A failure converting the scalar lands in the Catch and gives -1.
            Dim lastId As Long = Convert.ToInt64(command1.ExecuteScalar())
            Return lastId
        Catch E As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & E.Message & vbCrLf & _
                   "-SalvarNovoItem-Max IdItem-", MsgBoxStyle.Critical, "ERRO...")
            Return -1
        Finally
            conexaoFB.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function
    ''' <summary>
    ''' Updates name and value of the item with IdItem; returns True only when exactly one row
    ''' changed, so an id matching no row returns False with no message. CDbl parses valor with the
    ''' current culture before the Try, so bad text throws to the caller.
    ''' </summary>
    Public Function SalvarItemSelecionado(IdItem As Long, nome As String, valor As String) As Boolean
        Dim strSql As String = "UPDATE item SET NomeItem = @parNomeItem, " & _
                " ValorItem = @parValorItem WHERE IdItem=@parIdItem"
        Dim modItem As New FbCommand(strSql, conexaoFB)

        modItem.Parameters.Add("@parNomeItem", FbDbType.VarChar, 45).Value = nome
        modItem.Parameters.Add("@parValorItem", FbDbType.Double).Value = CDbl(valor)
        modItem.Parameters.Add("@parIdItem", FbDbType.Numeric).Value = IdItem
        Try
            conexaoFB.Open()
            Dim intRecordsAffected As Integer = modItem.ExecuteNonQuery

            If intRecordsAffected <> 1 Then
                Return False
            Else
                Return True
            End If
        Catch E As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & E.Message & vbCrLf & _
                    "-SalvarItemSelecionado-", MsgBoxStyle.Critical, "ERRO de conexão...")
            Return False
        Finally
            conexaoFB.Close()
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Function

    ''' <summary>
    ''' Returns the password in autor.dll; when the file is missing it writes a fixed default
    ''' password as plain text and returns that, otherwise it returns whatever LerSenha decodes.
    ''' </summary>
    Public Function VerificarSenhaExiste() As String
        Dim strPath As String = Windows.Forms.Application.StartupPath
        Dim strFile As String = strPath & "\autor.dll"

        Dim fileSenha As New FileInfo(strFile)
        If fileSenha.Exists = False Then
            Dim objFileStream As New FileStream(strFile, FileMode.Create, FileAccess.Write)
            Dim objStreamWriter As New StreamWriter(objFileStream)
            Try
                objStreamWriter.WriteLine("<DEFAULT_PASSWORD>")
                Return "<DEFAULT_PASSWORD>"
            Catch E As Exception
                MsgBox("ERRO ao acessar a senha." & vbCrLf & E.Message, MsgBoxStyle.Critical, "ERROR...")
                Return "<DEFAULT_PASSWORD>"
            Finally
                ' Runs after the Return inside the Try, so the file is closed before the value
                ' reaches the caller.
                objStreamWriter.Close()
            End Try
        End If
        Dim strSenha As String
        strSenha = LerSenha()
        Return strSenha
    End Function
    ''' <summary>
    ''' Reads autor.dll's first line and decodes it two hex digits per character, so "6162" returns
    ''' "ab"; an empty file returns String.Empty, while an open failure or a pair that is not hex
    ''' returns the fixed default password.
    ''' </summary>
    Public Function LerSenha() As String
        Dim strPath As String = Windows.Forms.Application.StartupPath
        Dim strFile As String = strPath & "\autor.dll"

        Dim fileSenha As New FileInfo(strFile)
        Dim objStreamReader As StreamReader
        Dim strLine As String = String.Empty
        Dim strSenha As String
        Dim senha As String
        Dim strHex As String
        Dim i As Integer
        Try
            objStreamReader = New StreamReader(strFile, System.Text.Encoding.Default, False)
            Try
                strLine = objStreamReader.ReadLine
                strLine = Trim(strLine)
                strHex = strLine
                strSenha = String.Empty
                For i = 1 To Len(strHex) Step 2
                    ' With an odd number of digits the last Mid returns a single digit, decoded on
                    ' its own.
                    strSenha = strSenha & Chr(CInt("&H" + Mid(strHex, i, 2)))
                Next i
                senha = strSenha
                Return senha
            Catch Ex As Exception
                Return "<DEFAULT_PASSWORD>"
            Finally
                objStreamReader.Close()
            End Try
        Catch Ex As Exception
            Return "<DEFAULT_PASSWORD>"
        End Try
    End Function

    ''' <summary>
    ''' Refills table "fornecedor" of dSetFornecedor with the Cliente rows whose CliFor is 'F',
    ''' sorted by NomeCliente; returns False after a message box on any database error.
    ''' </summary>
    Public Function Preencher_dSetFornecedor() As Boolean
        '================= Preencher combobox com nomes 
        If dSetFornecedor.Tables.Count > 0 Then
            dSetFornecedor.Tables.Clear()
        End If
        '================= Preenchimento dataset

        Try
            conexaoFB.Open()
            Dim objCommand As FbCommand
            Dim strSQL As String = String.Empty
            strSQL = "SELECT * FROM Cliente WHERE CliFor='F' ORDER BY NomeCliente"
            objCommand = New FbCommand(strSQL, conexaoFB)
            objAdaptador.SelectCommand = objCommand
            ' Fill leaves an already open connection open; Finally closes it even though Return
            ' runs inside the Try.
            objAdaptador.Fill(dSetFornecedor, "fornecedor")
            Return True
        Catch Ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & _
                    "O sistema retornou: -Preencher_dsetfornecedor- " & Ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            conexaoFB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same steps as Preencher_dSetFornecedor, keeping rows with CliFor = 'T' in table "cliente" of
    ''' dSetCliente.
    ''' </summary>
    Public Function Preencher_dSetCliente() As Boolean
        '================= Preencher combobox com nomes 
        If dSetCliente.Tables.Count > 0 Then
            dSetCliente.Tables.Clear()
        End If
        '================= Preenchimento dataset

        Try
            conexaoFB.Open()
            Dim objCommand As FbCommand
            Dim strSQL As String = String.Empty
            strSQL = "SELECT * FROM Cliente WHERE CliFor='T' ORDER BY NomeCliente"
            objCommand = New FbCommand(strSQL, conexaoFB)
            objAdaptador.SelectCommand = objCommand
            objAdaptador.Fill(dSetCliente, "cliente")
            Return True

        Catch Ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & _
                    "O sistema retornou: -Preencher_dSetCliente- " & Ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            conexaoFB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Loads every Cliente row, whatever its CliFor, into table "clienteFornecedor".
    ''' </summary>
    Public Function Preencher_dSetCliente_dSetFornecedor() As Boolean
        '================= Preencher combobox com nomes 
        If dSetClienteFornecedor.Tables.Count > 0 Then
            dSetClienteFornecedor.Tables.Clear()
        End If
        '================= Preenchimento dataset

        Try
            conexaoFB.Open()
            Dim objCommand As FbCommand
            Dim strSQL As String = String.Empty
            strSQL = "SELECT * FROM Cliente ORDER BY NomeCliente"
            objCommand = New FbCommand(strSQL, conexaoFB)
            objAdaptador.SelectCommand = objCommand
            objAdaptador.Fill(dSetClienteFornecedor, "clienteFornecedor")
            Return True

        Catch Ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & _
                    "O sistema retornou: -Preencher_dSetCliente-dSetFornecedor " & Ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            conexaoFB.Close()
        End Try
    End Function

    ''' <summary>
    ''' Loads the installation number and use count from cadthor.dll in the user's ApplicationData
    ''' folder; if the file is absent, unreadable or its installation number is not six numeric
    ''' characters, it writes a new file with a fresh installation number and a count of 1. Returns
    ''' False only when writing the new file fails.
    ''' </summary>
    Public Function VerificarCADthorDll_SEMUSO() As Boolean
        Dim blnFile As Boolean = False
        Dim strPath As String = System.IO.Path.GetFullPath( _
        System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Dim strFile As String
        strFile = strPath & "\cadthor.dll"

        Dim fileKey As New FileInfo(strFile)

        If fileKey.Exists = True Then
            Dim objReader As StreamReader
            Try
                objReader = New StreamReader(strFile, System.Text.Encoding.UTF8, False)
                Try
                    strNumeroInstalacaoCADthor = objReader.ReadLine()
                    strCliquesPermitidos = objReader.ReadLine()
                    strNumeroInstalacaoCADthor = DescriptografarNumero(strNumeroInstalacaoCADthor)
                    strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)
                    ' Int32.Parse throws on non-digits and lands in the Catch, so only six numeric
                    ' characters keep the file as it is.
                    If strNumeroInstalacaoCADthor.Length = 6 Then
                        Dim intInstall As Integer = Int32.Parse(strNumeroInstalacaoCADthor)
                    Else
                        blnFile = True
                    End If
                Catch Ex As Exception
                    blnFile = True
                Finally
                    objReader.Close()
                End Try
            Catch Ex As Exception
                blnFile = True
            End Try
        End If
        ' FileInfo.Exists was read when fileKey was built, so it still reflects the state before
        ' this call.
        If fileKey.Exists = False Or blnFile = True Then
            Dim fileStart As New FileStream(strFile, FileMode.Create, FileAccess.Write)
            Dim objWriter As New StreamWriter(fileStart)
            Dim theDate As Date = Date.Now
            Dim aDate As String = theDate.ToString()

            ' The installation number joins the third and fourth digits of year+second with
            ' month+minute and day+hour, each two digits through "0#"; sums of 2054, 10 and 24
            ' give "541024". Month+minute is at most 71 and day+hour at most 54, so the result has
            ' six characters.
            Dim intNumRand1 As Integer = Now.Day + Now.Hour
            Dim intNumRand2 As Integer = Now.Month + Now.Minute
            Dim intNumRand3 As Integer = Now.Year + Now.Second
            Dim strNumRand3Temp As String = Convert.ToString(intNumRand3)
            strNumRand3Temp = strNumRand3Temp.Substring(2, 2)

            strNumeroInstalacaoCADthor = strNumRand3Temp
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand2, "0#")
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand1, "0#")

            Dim strNumInstalacaoEnc As String = String.Empty
            strNumInstalacaoEnc = CriptografarNumero(strNumeroInstalacaoCADthor)

            ' A new file starts the use count at 1.
            strCliquesPermitidos = "1"
            Dim strCliquesEnc As String = String.Empty
            strCliquesEnc = CriptografarNumero(strCliquesPermitidos)
            Try
                objWriter.WriteLine(strNumInstalacaoEnc)
                objWriter.WriteLine(strCliquesEnc)
                objWriter.Close()
            Catch Ex As Exception
                ' Write failure: falls back to strNumInstalacaoStandard and a count one over the
                ' limit, so the trial checks then block. Opening the FileStream happened outside
                ' this Try, so an error there throws instead.
                strNumeroInstalacaoCADthor = strNumInstalacaoStandard
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
                MsgBox("Erro ao configurar o programa(VerificarCadthDll)." & vbCrLf & _
                        "O sistema retornou: " & Ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriter.Close()
                fileStart.Close()
            End Try
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same steps as VerificarCADthorDll_SEMUSO but on ethere.dll, and any decodable file is kept
    ''' whatever its installation number; a missing second line makes DescriptografarNumero throw,
    ''' which triggers a rewrite. It sets strNumeroInstalacaoCADthor, which VerificarAuthorDll later
    ''' compares against.
    ''' </summary>
    Public Function Verificar_ethereDLL() As Boolean
        Dim blnFile As Boolean = False
        Dim strPath As String = System.IO.Path.GetFullPath( _
        System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Dim strFile As String
        strFile = strPath & "\ethere.dll"

        Dim fileKey As New FileInfo(strFile)

        If fileKey.Exists = True Then
            Dim objReader As StreamReader
            Try
                objReader = New StreamReader(strFile, System.Text.Encoding.UTF8, False)
                Try
                    strNumeroInstalacaoCADthor = objReader.ReadLine()
                    strCliquesPermitidos = objReader.ReadLine()
                    strNumeroInstalacaoCADthor = DescriptografarNumero(strNumeroInstalacaoCADthor)
                    strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)
                Catch Ex As Exception
                    blnFile = True
                Finally
                    objReader.Close()
                End Try
            Catch Ex As Exception
                blnFile = True
            End Try
        End If
        If fileKey.Exists = False Or blnFile = True Then
            Dim fileStart As New FileStream(strFile, FileMode.Create, FileAccess.Write)
            Dim objWriter As New StreamWriter(fileStart)
            Dim theDate As Date = Date.Now
            Dim aDate As String = theDate.ToString()

            Dim intNumRand1 As Integer = Now.Day + Now.Hour
            Dim intNumRand2 As Integer = Now.Month + Now.Minute
            Dim intNumRand3 As Integer = Now.Year + Now.Second
            Dim strNumRand3Temp As String = Convert.ToString(intNumRand3)
            strNumRand3Temp = strNumRand3Temp.Substring(2, 2)

            strNumeroInstalacaoCADthor = strNumRand3Temp
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand2, "0#")
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand1, "0#")

            Dim strNumInstalacaoEnc As String = String.Empty
            strNumInstalacaoEnc = CriptografarNumero(strNumeroInstalacaoCADthor)

            strCliquesPermitidos = "1"
            Dim strCliquesEnc As String = String.Empty
            strCliquesEnc = CriptografarNumero(strCliquesPermitidos)
            Try
                objWriter.WriteLine(strNumInstalacaoEnc)
                objWriter.WriteLine(strCliquesEnc)
                objWriter.Close()
            Catch Ex As Exception
                strNumeroInstalacaoCADthor = strNumInstalacaoStandard
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
                MsgBox("Erro ao configurar o programa(VerificarDll)." & vbCrLf & _
                        "O sistema retornou: " & Ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriter.Close()
                fileStart.Close()
            End Try
        End If
        Return True
    End Function
    ''' <summary>
    ''' Same steps, file, messages and results as Verificar_ethereDLL.
    ''' </summary>
    Public Function Verificaretheredll() As Boolean
        Dim blnFile As Boolean = False
        Dim strPath As String = System.IO.Path.GetFullPath( _
        System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData))
        Dim strFile As String
        strFile = strPath & "\ethere.dll"

        Dim fileKey As New FileInfo(strFile)

        If fileKey.Exists = True Then
            Dim objReader As StreamReader
            Try
                objReader = New StreamReader(strFile, System.Text.Encoding.UTF8, False)
                Try
                    strNumeroInstalacaoCADthor = objReader.ReadLine()
                    strCliquesPermitidos = objReader.ReadLine()
                    strNumeroInstalacaoCADthor = DescriptografarNumero(strNumeroInstalacaoCADthor)
                    strCliquesPermitidos = DescriptografarNumero(strCliquesPermitidos)
                Catch Ex As Exception
                    blnFile = True
                Finally
                    objReader.Close()
                End Try
            Catch Ex As Exception
                blnFile = True
            End Try
        End If
        If fileKey.Exists = False Or blnFile = True Then
            Dim fileStart As New FileStream(strFile, FileMode.Create, FileAccess.Write)
            Dim objWriter As New StreamWriter(fileStart)
            Dim theDate As Date = Date.Now
            Dim aDate As String = theDate.ToString()

            Dim intNumRand1 As Integer = Now.Day + Now.Hour
            Dim intNumRand2 As Integer = Now.Month + Now.Minute
            Dim intNumRand3 As Integer = Now.Year + Now.Second
            Dim strNumRand3Temp As String = Convert.ToString(intNumRand3)
            strNumRand3Temp = strNumRand3Temp.Substring(2, 2)

            strNumeroInstalacaoCADthor = strNumRand3Temp
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand2, "0#")
            strNumeroInstalacaoCADthor = strNumeroInstalacaoCADthor + Format(intNumRand1, "0#")

            Dim strNumInstalacaoEnc As String = String.Empty
            strNumInstalacaoEnc = CriptografarNumero(strNumeroInstalacaoCADthor)

            strCliquesPermitidos = "1"
            Dim strCliquesEnc As String = String.Empty
            strCliquesEnc = CriptografarNumero(strCliquesPermitidos)
            Try
                objWriter.WriteLine(strNumInstalacaoEnc)
                objWriter.WriteLine(strCliquesEnc)
                objWriter.Close()
            Catch Ex As Exception
                strNumeroInstalacaoCADthor = strNumInstalacaoStandard
                strCliquesPermitidos = Convert.ToString(cliquesPermitidos + 1)
                MsgBox("Erro ao configurar o programa(VerificarDll)." & vbCrLf & _
                        "O sistema retornou: " & Ex.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriter.Close()
                fileStart.Close()
            End Try
        End If
        Return True
    End Function
    'Descriptografa Num Instalação, apenas
    Public Function DescriptografarNumero(strCifra As String) As String

        ' Drops the random token CriptografarNumero adds at each end; input shorter than four
        ' characters throws here, and the callers catch it. Each remaining token's index d becomes
        ' hex "3d", the code of digit d, so "f0E3" gives "3132" and then "12"; tokens not in
        ' arrCifra are skipped silently.
        strCifra = strCifra.Substring(2, strCifra.Length - 4)
        Dim strHex As String = String.Empty
        Dim i As Integer
        Dim strCifra2 As String
        ' An odd number of characters left after trimming makes the last Substring(i, 2) throw.
        For i = 0 To strCifra.Length - 1 Step 2
            strCifra2 = strCifra.Substring(i, 2)
            For intCount = 0 To 9
                If arrCifra(intCount) = strCifra2 Then
                    strHex = strHex + "3" + intCount.ToString
                    Exit For
                End If
            Next
        Next
        Dim strHex2 As String
        strHex2 = String.Empty
        Dim j As Integer
        For j = 1 To Len(strHex) Step 2
            strHex2 = strHex2 & Chr(CInt("&H" + Mid(strHex, j, 2)))
        Next j
        Return strHex2
    End Function
    ''' <summary>
    ''' Encodes a string of decimal digits as one arrCifra token per digit, framed by a random token
    ''' at each end, so "12" can give "3h" + "f0E3" + "E1"; output length is twice the digit count
    ''' plus 4.
    ''' </summary>
    Public Function CriptografarNumero(strNumInstalacao As String) As String
        Dim strNumCript As String
        Dim strNumHex As String
        Dim intCount As Integer
        Dim i As Integer

        strNumHex = String.Empty
        For i = 1 To Len(strNumInstalacao)
            strNumHex = strNumHex & Hex(Asc(Mid(strNumInstalacao, i, 1)))
        Next i

        strNumCript = String.Empty
        Dim strCifraTemp As String
        Dim intRand As Integer
        For intCount = 0 To strNumHex.Length - 1 Step 2
            ' The digits '0' to '9' have codes &H30 to &H39, so the second hex digit is the digit
            ' itself; a non-digit whose second hex digit is A to F makes Convert.ToInt32 throw.
            strCifraTemp = strNumHex.Substring(intCount + 1, 1)
            intRand = Convert.ToInt32(strCifraTemp)
            strNumCript = strNumCript + arrCifra(intRand)
        Next

        ' Static keeps one Random across calls, so rapid calls do not share a time-based seed; the
        ' padding differs from call to call while DescriptografarNumero discards it.
        Static _rnd As New Random

        Dim intRandomNum As Integer = 0

        intRandomNum = _rnd.Next(0, 10)
        strNumCript = arrCifra(intRandomNum) + strNumCript
        intRandomNum = _rnd.Next(0, 10)
        strNumCript = strNumCript + arrCifra(intRandomNum)
        Return strNumCript
    End Function
    ''' <summary>
    ''' Checks author.dll next to the executable, which holds the serial and the installation number
    ''' as hex lines; when the file is missing, the serial does not start with "CX", or the
    ''' installation number is not six digits equal to strNumeroInstalacaoCADthor, it rewrites the
    ''' file. strNumeroInstalacaoCADthor must therefore already be set, as Verificar_ethereDLL does,
    ''' before this call.
    ''' </summary>
    Public Function VerificarAuthorDll() As Boolean
        '================ 
        '================ Verifica  se o ARQUIVO DE NUM INSTALACAO existe..
        '================
        Dim blnRemanejar As Boolean
        ' Starting value, so a missing file is written with strSerialStandard.
        strNumeroSerial = strSerialStandard

        Dim strPath As String = Windows.Forms.Application.StartupPath
        strPath = strPath & "\author.dll"
        Dim fileKey As New FileInfo(strPath)
        If fileKey.Exists = True Then
            Dim objReaderSerial As StreamReader
            Dim eof As Integer
            Dim strSerial As String
            Dim strInstalacao As String
            Dim i As Integer
            If fileKey.Exists = True Then
                Try
                    objReaderSerial = New StreamReader(strPath, System.Text.Encoding.UTF8, False)
                    Try
                        strNumeroSerial = objReaderSerial.ReadLine()
                        strNumeroInstalacaoAuthor = objReaderSerial.ReadLine()
                        strSerial = String.Empty
                        For i = 1 To Len(strNumeroSerial) Step 2
                            strSerial = strSerial & Chr(CInt("&H" + Mid(strNumeroSerial, i, 2)))
                        Next i
                        strNumeroSerial = strSerial
                        ' Option Compare Text makes Like case-insensitive, so a "cx" prefix passes
                        ' too.
                        If strNumeroSerial Like "CX*" Then
                        Else
                            strNumeroSerial = strSerialStandard
                            blnRemanejar = True
                        End If

                        strInstalacao = String.Empty
                        For i = 1 To Len(strNumeroInstalacaoAuthor) Step 2
                            strInstalacao = strInstalacao & Chr(CInt("&H" + Mid(strNumeroInstalacaoAuthor, i, 2)))
                        Next i
                        strNumeroInstalacaoAuthor = strInstalacao
                        If strNumeroInstalacaoAuthor.Length = 6 Then
                            ' The parsed value is not used; a throw from non-numeric text lands in
                            ' the Catch and marks the file for rewriting.
                            eof = Int32.Parse(strNumeroInstalacaoAuthor)
                            If strNumeroInstalacaoAuthor <> strNumeroInstalacaoCADthor Then
                                blnRemanejar = True
                            End If
                        Else
                            blnRemanejar = True
                        End If
                    Catch Ex As Exception
                        blnRemanejar = True
                    Finally
                        objReaderSerial.Close()
                    End Try
                Catch Ex As Exception
                    blnRemanejar = True
                End Try
            End If
        End If

        ' A rewrite keeps a serial that decoded with the "CX" prefix and replaces the installation
        ' number with the current one.
        If fileKey.Exists = False Or blnRemanejar = True Then
            Dim fileAuthor As New FileStream(strPath, FileMode.Create, FileAccess.Write)
            Dim objWriterSerial As New StreamWriter(fileAuthor)

            strNumeroInstalacaoAuthor = strNumeroInstalacaoCADthor

            Dim strHexSerial As String = String.Empty
            Dim j As Integer
            For j = 1 To Len(strNumeroSerial)
                strHexSerial = strHexSerial & Hex(Asc(Mid(strNumeroSerial, j, 1)))
            Next j

            Dim strHexInstallation As String = String.Empty
            Dim k As Integer
            For k = 1 To Len(strNumeroInstalacaoAuthor)
                strHexInstallation = strHexInstallation & Hex(Asc(Mid(strNumeroInstalacaoAuthor, k, 1)))
            Next k


            Try
                'gravar o hex
                objWriterSerial.WriteLine(strHexSerial)
                objWriterSerial.WriteLine(strHexInstallation)
            Catch Ex1 As Exception
                strNumeroSerial = strSerialStandard
                strNumeroInstalacaoAuthor = strNumeroInstalacaoCADthor
                MsgBox("Erro ao gravar arquivo -VerificarAutDll)!" & vbCrLf & _
                    "O sistema retornou: " & Ex1.Message, MsgBoxStyle.Information, "Erro...")
                Return False
            Finally
                objWriterSerial.Close()
                fileAuthor.Close()
            End Try
        End If
        Return True
    End Function

    ''' <summary>
    ''' Validates strNumeroSerial in one of two ways, both starting from a hex number minus the
    ''' constant below: serials whose third character is X carry an expiry date, while others must
    ''' start with "CX" and their value minus the constant must divide evenly by the installation
    ''' number. Several parses and substrings sit outside any Try, so malformed input can throw out
    ''' of this function.
    ''' </summary>
    Public Function ValidaSerialCadMax_SemUso() As Boolean

        Dim strTemp As String = strNumeroSerial
        Dim longConstante As Long
        Dim strConstante As String = "&H73726D6E"
        longConstante = CLng(strConstante)

        ' Serials shorter than three characters make Substring throw here.
        Select Case strTemp.Substring(2, 1)
            Case "X"
                Dim strTemp2 As String
                Dim longEOL As Long
                strTemp2 = strTemp.Substring(3, strTemp.Length - 3)
                strTemp2 = "&H" + strTemp2
                longEOL = CLng(strTemp2)
                longEOL = longEOL - longConstante
                Dim strOneTemp As String = longEOL.ToString
                Dim intMax As Integer = strOneTemp.Length
                ' The decimal digits are read as a day, month and year: seven digits gain a
                ' leading zero as "0d/mm/yyyy", eight give "dd/mm/yyyy", and fewer than six make
                ' Substring throw.
                Dim strYear As String = strOneTemp.Substring(intMax - 4, 4)
                strYear = strOneTemp.Substring(intMax - 6, 2) + "/" + strYear
                If intMax = 7 Then
                    strYear = strOneTemp.Substring(0, 1) + "/" + strYear
                    strYear = "0" + strYear
                Else
                    strYear = strOneTemp.Substring(0, 2) + "/" + strYear
                End If
                Dim dateTest As DateTime
                ' A failed TryParse leaves DateTime.MinValue, which lies in the past, so False is
                ' returned; parsing uses the current culture's day-month order.
                DateTime.TryParse(strYear, dateTest)
                If dateTest.Date >= Now.Date Then
                    Return True
                Else
                    Return False
                End If
        End Select

        ' Select Case compares under Option Compare Text, so "cx" passes too.
        Select Case strTemp.Substring(0, 2)
            Case "CX"
            Case Else
                Return False
        End Select

        Dim intOperació As Integer
        intOperació = strTemp.Length
        Dim strSerialHex As String = strTemp.Substring(2)
        Dim strSerialHex2 As String
        Dim lngSerial As Long
        Dim lngSerialOperacao As Long

        strSerialHex2 = "&H" + strSerialHex

        Try
            lngSerial = CLng(strSerialHex2)
        Catch Ex As Exception

            ' Fallback when the rest is not valid hex; this literal is decimal, not hex.
            lngSerial = 12345678
        End Try

        lngSerialOperacao = lngSerial - longConstante
        Dim intRestPerMonth As Integer
        intRestPerMonth = Integer.Parse(strNumeroInstalacaoCADthor)
        ' Integer.Parse throws on a non-numeric installation number, and a value of 0 makes Mod
        ' throw DivideByZeroException.
        Dim objPerMonth As Long = lngSerialOperacao Mod intRestPerMonth

        If objPerMonth = 0 Then
        Else
            Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Reads serialKey.txt, decrypts it and splits it on "*" into name, expiry date and a
    ''' three-character info field; "Empresa*&lt;date&gt;*061" sets strNomeEmpresa to "Empresa",
    ''' program code "06" and strServidorCliente "1". Returns True whenever the key parses, leaving
    ''' serialValido to tell whether it is for eRecibo; a missing or undecryptable key sets the
    ''' count over the limit and returns False.
    ''' </summary>
    Public Function ValidarSerial_CadastroAnual() As Boolean
        strNomeEmpresa = strNomeEmpresaStandard
        Dim strSerialKey As String = String.Empty
        strSerialKey = LerCriarSerialKey()

        If strSerialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            ' Count one over the limit, so the trial checks block right away.
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        Else
            ' Holds the encrypted key text, not the decrypted one.
            strNumeroSerial = strSerialKey
        End If

        strSerialKey = DescriptografarString(strSerialKey)
        If strSerialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        End If

        Dim strtemp As String = strSerialKey
        Dim arrChars As Char()
        arrChars = strtemp.ToCharArray()

        Dim strDescricao As String = String.Empty
        Dim strDiaExpira As String = String.Empty
        Dim strInfo As String = String.Empty

        Dim intCode As Integer = 0
        ' Characters after a third "*" match no Case and are dropped.
        For Each item In arrChars
            If item = "*" Then
                intCode += 1
            Else
                Select Case intCode
                    Case 0
                        strDescricao &= item
                    Case 1
                        strDiaExpira &= item
                    Case 2
                        strInfo &= item
                End Select
            End If
        Next
        strNomeEmpresa = strDescricao
        ' An unparsable date leaves diaExpira at DateTime.MinValue, which
        ' Verificar_PermitirOperacao_SL_Vcto then treats as expired; the expiry itself is not
        ' checked here.
        Date.TryParse(strDiaExpira, diaExpira)

        If strInfo.Length <> 3 Then
            MsgBox("Serial inválido - ServerClient-len<>3", MsgBoxStyle.Information, "Erro...")
            serialValido = False
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        End If

        strServidorCliente = strInfo.Substring(2, 1)

        Dim strSerialProg As String = strInfo.Substring(0, 2)
        Try
            Dim programNum As Integer = 0
            ' A non-numeric code parses to 0, giving "Teste"; codes above 9 throw in arrPrograma
            ' and land in the Catch.
            Integer.TryParse(strSerialProg, programNum)
            strPrograma = arrPrograma(programNum).ToString
        Catch Ex As Exception
            strPrograma = "Teste"
        End Try

        ' Compared under Option Compare Text, so letter case does not matter.
        If strPrograma = "eRecibo" Then
            serialValido = True
        Else
            serialValido = False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Returns the trimmed first line of serialKey.txt next to the executable, or String.Empty when
    ''' that line is empty or reading fails; a missing file is created empty first. Opening an
    ''' existing file happens before the Try, so an access error propagates.
    ''' </summary>
    Public Function LerCriarSerialKey() As String
        Dim strSerialKey As String = String.Empty
        Dim strPath As String = Windows.Forms.Application.StartupPath & "\serialKey.txt"
        Dim fileSerialKey As New FileInfo(strPath)
        If fileSerialKey.Exists = False Then
        Else
            Dim objStreamReader As New StreamReader(strPath, System.Text.Encoding.Default, False)
            Try
                strSerialKey = objStreamReader.ReadLine
                ' VB's Trim turns the Nothing that ReadLine gives for an empty file into
                ' String.Empty.
                strSerialKey = Trim(strSerialKey)
                Return strSerialKey
            Catch Ex As Exception
                Return String.Empty
            Finally
                objStreamReader.Close()
            End Try
        End If
        CriarSobreescrever_serialKeyTXT(String.Empty)
        strSerialKey = String.Empty
        Return strSerialKey

    End Function
    ''' <summary>
    ''' Replaces serialKey.txt with the single line serialKey, so String.Empty leaves a file holding
    ''' just a line break; an error opening the file throws, and a write error returns False.
    ''' </summary>
    Public Function CriarSobreescrever_serialKeyTXT(serialKey As String) As Boolean
        Dim strPath As String = Windows.Forms.Application.StartupPath & "\serialKey.txt"
        Dim fileSerialKey As New FileInfo(strPath)
        Dim objFileStream As New FileStream(strPath, FileMode.Create, FileAccess.Write)
        Dim objStreamWriter As New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(serialKey)
        Catch Ex As Exception
            Return False
        Finally
            objStreamWriter.Close()
        End Try
        Return True
    End Function
    Public Sub AddClique_xmxDLL(intLinha As Integer)
        Dim strPath As String
        strPath = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "\ethere.dll"

        Dim file As FileInfo = New FileInfo(strPath)

        If file.Exists = False Then
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        End If
        Dim strLinha1 As String = String.Empty
        Dim strLinha2 As String = String.Empty
        Dim strLinha3 As String = String.Empty
        Dim intClick As Integer
        Dim objStreamReader As New StreamReader(strPath, System.Text.Encoding.UTF8, False)
        Try
            strLinha1 = objStreamReader.ReadLine
            strLinha2 = objStreamReader.ReadLine
            strLinha3 = objStreamReader.ReadLine
            If intLinha = 2 Then
                strLinha2 = DescriptografarNumero(strLinha2)
                intClick = 0
                ' A count that does not parse starts from 0; a stored "5" is written back as "6"
                ' with fresh random padding.
                Integer.TryParse(strLinha2, intClick)
                intClick = intClick + 1
                strLinha2 = intClick.ToString
                strLinha2 = CriptografarNumero(strLinha2)
            ElseIf intLinha = 3 Then
                strLinha3 = DescriptografarNumero(strLinha3)
                intClick = 0
                Integer.TryParse(strLinha3, intClick)
                intClick = intClick + 1
                strLinha3 = intClick.ToString
                strLinha3 = CriptografarNumero(strLinha3)
            End If
        Catch Ex As Exception
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        Finally
            objStreamReader.Close()
        End Try

        ' The reader was closed in Finally above, so the file can now be reopened and truncated by
        ' FileMode.Create.
        Dim objFileStream As New FileStream(strPath, FileMode.Create, FileAccess.Write)
        Dim objStreamWriter As New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(strLinha1)
            objStreamWriter.WriteLine(strLinha2)
            objStreamWriter.WriteLine(strLinha3)
        Catch Ex2 As Exception
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        Finally
            objStreamWriter.Close()
            objFileStream.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Allows any operation for a valid eRecibo serial; for a valid serial of another program,
    ''' operation 2 is gated and counted by the use count; with no valid serial it returns False.
    ''' Paths that reach no Return, such as other operation numbers, give the Boolean default False.
    ''' </summary>
    Public Function Verificar_PermitirOperacao_SemLimite_SemUso(intOperacao As Integer) As Boolean
        '*********************** TODAS definidas como 2 Escrita EM DISCO
        If serialValido = True And strPrograma = "eRecibo" Then
            Return True
        ElseIf serialValido = True And strPrograma <> "eRecibo" Then
            Dim intCliquesAtual As Integer = -1
            Select Case intOperacao
                Case 2 'Escrita em disco
                    Integer.TryParse(strCliquesPermitidos, intCliquesAtual)
                    If intCliquesAtual > cliquesPermitidos Then
                        MsgBox("Operação não realizada." & vbCrLf & _
                         "Entre com um serial válido." & vbCrLf & _
                         "Veja o menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença inválida...")
                        Cursor.Current = Cursors.Default
                        Return False
                    Else
                        AddClique_xmxDLL(2)
                        Return True
                    End If
                Case Else

            End Select
        ElseIf serialValido = False Then
            Return False
        Else

        End If

    End Function
    Public Function Verificar_PermitirOperacao_SL_Vcto(intOperacao As Integer) As Boolean
        '*********************** TODAS definidas como 2 Escrita EM DISCO
        Dim dataHoje As DateTime
        ' The round trip through the short date string drops the time of day, so dataHoje is today
        ' at midnight and a serial expiring today still passes.
        Dim dataHojeTemp As String = Now.ToShortDateString
        dataHoje = Convert.ToDateTime(dataHojeTemp)
        If serialValido = True Then
            If diaExpira >= dataHoje Then
                Return True
            Else
                MsgBox("Serial expirado." & vbCrLf & _
                       "Operação não realizada." & vbCrLf & _
                       "Veja como renovar sua licença no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença vencida...")
                Return False
            End If
        ElseIf serialValido = False Then
            Dim intCliquesAtual As Integer = -1
            Select Case intOperacao
                Case 2 'Escrita em disco
                    Integer.TryParse(strCliquesPermitidos, intCliquesAtual)
                    If intCliquesAtual > cliquesPermitidos Then
                        MsgBox("Operação não realizada." & vbCrLf & _
                         "Entre com um serial válido." & vbCrLf & _
                         "Detalhes no menu Serial/Obter Serial.", MsgBoxStyle.Information, "Licença inválida...")
                        Cursor.Current = Cursors.Default
                        Return False
                    Else
                        AddClique_xmxDLL(2)
                        Return True
                    End If
                Case Else

            End Select
        Else

        End If

    End Function

    ''' <summary>
    ''' Loads the Empresa table into dSetEmpresa as "Owner" and copies columns 2 to 5 into the
    ''' company address, phone, city and CNPJ fields, which are reset first so they stay empty when
    ''' the table has no rows. Columns are taken by ordinal, so they follow the table's column
    ''' order.
    ''' </summary>
    Public Function Preencher_dSetEmpresa() As Boolean

        strEndEmpresa = String.Empty
        strTelEmpresa = String.Empty
        strCidadeEmpresa = String.Empty
        strCnpjEmpresa = String.Empty
        If dSetEmpresa.Tables.Count > 0 Then
            dSetEmpresa.Tables.Clear()
        End If

        Try
            conexaoFB.Open()
            Dim strSQL As String = String.Empty
            Dim objCommand As FbCommand
            strSQL = "SELECT * FROM Empresa"
            objCommand = New FbCommand(strSQL, conexaoFB)
            objAdaptador.SelectCommand = objCommand
            objAdaptador.Fill(dSetEmpresa, "Owner")

        Catch Ex As Exception
            MsgBox("Sem acesso ao banco de dados." & _
                  " O sistema retornou : " & vbCrLf & Ex.Message, MsgBoxStyle.Information, "Erro...")
            Return False
        Finally
            conexaoFB.Close()
        End Try
        ' With several rows each overwrites the fields, so the last row's values remain.
        For i = 0 To dSetEmpresa.Tables(0).Rows.Count - 1
            strEndEmpresa = dSetEmpresa.Tables(0).Rows(i).Item(2).ToString
            strTelEmpresa = dSetEmpresa.Tables(0).Rows(i).Item(3).ToString
            strCidadeEmpresa = dSetEmpresa.Tables(0).Rows(i).Item(4).ToString
            strCnpjEmpresa = dSetEmpresa.Tables(0).Rows(i).Item(5).ToString
        Next i
        Return True
    End Function
    ''' <summary>
    ''' Asks whether to change or clear the picture: Cancel clears picX and returns "apagar"; OK
    ''' opens a file dialog and returns the chosen path, or String.Empty when the dialog is
    ''' cancelled. The image itself is not loaded here.
    ''' </summary>
    Public Function SelecionarImagem(picX As PictureBox) As String

        Dim intClick As Integer = MsgBox("Clique OK para modificar/adicionar a imagem." & vbCrLf & "Clique CANCELAR para limpar.", MsgBoxStyle.Question + MsgBoxStyle.OkCancel, "Apagar ou escolher imagem...")
        Dim blnImage As Boolean
        Dim strFoto As String
        Select Case intClick
            Case MsgBoxResult.Cancel
                Call ApagarImagem(picX)
                Return "apagar"
            Case Else

        End Select

        strFoto = ""
        blnImage = False
        ' A SaveFileDialog with OverwritePrompt off serves as the picker, so the user can also
        ' type the name of a file that does not exist, and loading it later fails.
        With New SaveFileDialog()
            ' Repeats only while the dialog returns OK with an empty file name.
            Do Until blnImage = True
                .Filter = "Imagem(*.PNG)|*.png|Imagem(*.JPG)|*.JPG|Imagem(*.GIF)|*.GIF|Imagem(*.BMP)|*.BMP"
                .Title = "Selecionar Imagem..."
                .InitialDirectory = Windows.Forms.Application.StartupPath
                .FileName = ""
                .OverwritePrompt = False
                If .ShowDialog() = DialogResult.OK Then
                    If .FileName.Length > 0 Then
                        strFoto = .FileName
                        blnImage = True
                    Else
                        blnImage = False
                    End If
                Else
                    Return String.Empty
                End If

            Loop
        End With
        Return strFoto
    End Function
    ''' <summary>
    ''' SelecionarImagem with the picked file shown in picX. Returns its path, "apagar", or empty when nothing
    ''' changes (dialog cancelled, or a file that is no image).
    ''' </summary>
    Public Function SelecionarEMostrarImagem(picX As PictureBox) As String
        Dim strImagem As String = SelecionarImagem(picX)
        If strImagem = String.Empty Or strImagem = "apagar" Then Return strImagem
        ' Nothing comes back when the file cannot be read, after ConvertImageFileToBytes has shown
        ' its message, and String.Empty is then returned.
        Dim stream As MemoryStream = ConvertImageFiletoMemoryStream(strImagem)
        If stream Is Nothing Then Return String.Empty
        ' The MemoryStream is left open because Image.FromStream needs its stream for the life of
        ' the image; bytes that are not a supported image make FromStream throw ArgumentException,
        ' which is not caught here.
        picX.Image = Image.FromStream(stream)
        picX.SizeMode = PictureBoxSizeMode.StretchImage
        Return strImagem
    End Function
    ''' <summary>
    ''' Drops the image and paints the background at once; drawing through CreateGraphics is
    ''' temporary, so the next Paint of picX redraws from the control's own state.
    ''' </summary>
    Public Sub ApagarImagem(picX As PictureBox)
        picX.Image = Nothing
        Dim g As Graphics = picX.CreateGraphics()
        g.Clear(picX.BackColor)
        g.Dispose()
    End Sub

    ''' <summary>
    ''' Returns the NumRecibo of the receipt with the largest IdRecibo, which need not be the
    ''' largest NumRecibo; 0 for an empty table or a NULL number, and -1 after a message box on
    ''' error.
    ''' </summary>
    Public Function Obter_UltimoNumeroRecibo() As Integer
        Dim strSQL As String = "SELECT NumRecibo FROM Recibo WHERE IdRecibo = (SELECT MAX(IdRecibo) FROM recibo)"
        Dim objCommand As New FbCommand(strSQL, conexaoFB)

        Try
            conexaoFB.Open()
            'Ultima linha 
            Dim objNumRecibo = objCommand.ExecuteScalar()
            ' With no rows ExecuteScalar returns Nothing rather than DBNull, and
            ' Convert.ToInt32(Nothing) gives 0, so an empty table also yields 0.
            If objNumRecibo Is DBNull.Value Then
                Return 0
            Else
                Return Convert.ToInt32(objNumRecibo)
            End If
        Catch Ex As Exception
            MsgBox("ERRO ao acessar o banco de dados -ObterUltimoNumRecibo-" & vbCrLf & "O sistema retornou: " & Ex.Message, MsgBoxStyle.Information, "ERRO...")
            Return -1
        Finally
            conexaoFB.Close()
            Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Function
    ''' <summary>
    ''' Returns the hex-encoded password in autor.dll, creating the file with strSenhaMaster when it
    ''' is missing; an empty decoded password is replaced by strSenhaMaster.
    ''' </summary>
    Public Function LerCriarSenha5() As String
        Dim strPath As String = Windows.Forms.Application.StartupPath
        Dim strFile As String = strPath & "\autor.dll"

        Dim fileSenha As New FileInfo(strFile)
        Dim objStreamReader As StreamReader
        Dim strLine As String = String.Empty
        Dim strSenha As String
        If fileSenha.Exists = False Then
            CriarArquivoSenha5(strSenhaMaster)
            Return strSenhaMaster
        End If
        strSenha = LerSenha5()
        If strSenha = String.Empty Then
            strSenha = strSenhaMaster
        End If
        Return strSenha
    End Function
    ''' <summary>
    ''' Writes strSenha to autor.dll in the same unpadded hex as CriarArquivoSenha2_OLD, replacing
    ''' any earlier content.
    ''' </summary>
    Public Function CriarArquivoSenha5(strSenha As String) As Boolean

        Dim strHex As String = String.Empty
        Dim i As Integer

        For i = 1 To Len(strSenha)
            strHex = strHex + Hex(Asc(Mid(strSenha, i, 1)))
        Next i

        Dim fileSenha As String
        Dim filer As FileInfo
        Dim objStreamWriter As StreamWriter
        Dim objFileStream As FileStream

        Dim strPath As String = Windows.Forms.Application.StartupPath
        fileSenha = strPath & "\autor.dll"
        filer = New FileInfo(fileSenha)

        objFileStream = New FileStream(fileSenha, FileMode.Create, FileAccess.Write)
        objStreamWriter = New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(strHex)
        Catch Ex As Exception
            Return False
        Finally
            objStreamWriter.Close()
        End Try
        Return True
    End Function
    ''' <summary>
    ''' Decodes autor.dll as LerSenha does, but failures fall back to strSenhaMaster, and a line
    ''' that cannot be decoded gets the file deleted, so LerCriarSenha5 recreates it on its next
    ''' call. An empty file decodes to String.Empty.
    ''' </summary>
    Public Function LerSenha5() As String
        Dim strPath As String = Windows.Forms.Application.StartupPath
        Dim strFile As String = strPath & "\autor.dll"

        Dim fileSenha As New FileInfo(strFile)
        Dim objStreamReader As StreamReader
        Dim strLine As String = String.Empty
        Dim strSenha As String
        Dim strHex As String
        Dim i As Integer
        Dim blnDeleteAnterior As Boolean
        Try
            objStreamReader = New StreamReader(strFile, System.Text.Encoding.Default, False)
            Try
                strLine = objStreamReader.ReadLine
                strLine = Trim(strLine)
                strHex = strLine
                strSenha = String.Empty
                For i = 1 To Len(strHex) Step 2
                    strSenha = strSenha & Chr(CInt("&H" + Mid(strHex, i, 2)))
                Next i
                Return strSenha
            Catch Ex As Exception
                blnDeleteAnterior = True
            Finally
                objStreamReader.Close()
            End Try
        Catch Ex As Exception
            Return strSenhaMaster
        End Try
        ' Reached only when decoding threw; errors while deleting are ignored.
        If blnDeleteAnterior = True Then
            Try
                My.Computer.FileSystem.DeleteFile(strFile)
            Catch Ex As Exception

            End Try
            Return strSenhaMaster
        End If
        Return strSenhaMaster
    End Function

    '================================================
    ' Funções de conversão entre arquivo de imagem, bytes e stream
    '================================================
    Function ConvertImageFileToBytes(ImageFilePath As String) As Byte()
        Dim _ImageBytes As Byte() = Nothing
        If String.IsNullOrEmpty(ImageFilePath) Then Return Nothing
        Try
            Dim _FileInfo As New System.IO.FileInfo(ImageFilePath)
            Dim _FileLength As Long = _FileInfo.Length
            Dim _FileStream As New System.IO.FileStream(ImageFilePath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim _BinaryReader As New System.IO.BinaryReader(_FileStream)
            _ImageBytes = _BinaryReader.ReadBytes(Convert.ToInt32((_FileLength)))
            _FileInfo = Nothing
            _FileLength = 0
            _FileStream.Close()
            _FileStream.Dispose()
            _BinaryReader.Close()

            Return _ImageBytes

        Catch _Exception As Exception
            MsgBox(_Exception.Message)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Writes ImageData to FilePath, replacing an existing file; Nothing data returns False with no
    ''' message, and a write error shows its message and returns False.
    ''' </summary>
    Function ConvertBytesToImageFile(ByVal ImageData() As Byte, ByVal FilePath As String) As Boolean
        If IsNothing(ImageData) Then
            Return False
        End If
        Try
            ' Initialize stream with the destination filepath and write the bytes.
            Dim fs As New FileStream(FilePath, FileMode.Create, FileAccess.Write)
            Dim writer As New BinaryWriter(fs)
            writer.Write(ImageData)
            writer.Flush()
            writer.Close()
            fs.Close()
            writer = Nothing
            fs.Dispose()
            Return True

        Catch _Exception As Exception
            ' Error
            MsgBox(_Exception.Message)

        End Try
        Return False
    End Function
    ''' <summary>
    ''' Wraps ImageData in a MemoryStream, or returns Nothing for Nothing input.
    ''' </summary>
    Function ConvertBytesToMemoryStream(ImageData() As Byte) As System.IO.MemoryStream
        Try
            If IsNothing(ImageData) Then
                Return Nothing
            Else
                Return New IO.MemoryStream(ImageData)
            End If

        Catch _Exception As Exception
            Return Nothing

        End Try
    End Function
    ''' <summary>
    ''' Chains file-to-bytes and bytes-to-stream; Nothing from the first step passes straight
    ''' through.
    ''' </summary>
    Function ConvertImageFiletoMemoryStream(ImageFilePath As String) As System.IO.MemoryStream
        If String.IsNullOrEmpty(ImageFilePath) Then Return Nothing
        Return ConvertBytesToMemoryStream(ConvertImageFileToBytes(ImageFilePath))
    End Function
    ''' <summary>
    ''' Loads the receipts of customer IdClienteX, ordered by NumRecibo, into table "Recibos"; with
    ''' reciboPorPeriodo set, only those with DiaRecibo between dteInicial and dteFinal, both ends
    ''' included, so callers set those fields first. An error shows a message box and leaves
    ''' dSetRecibo without tables.
    ''' </summary>
    Public Sub Preencher_dSetRecibo(IdClienteX As Integer)

        If dSetRecibo.Tables.Count > 0 Then
            dSetRecibo.Tables.Clear()
        End If

        '================= Filtra pelo Nome do cliente
        Dim strSQL As String = String.Empty
        strSQL = "SELECT * FROM Recibo WHERE IdCliente = @IdCliente ORDER BY NumRecibo"
        If reciboPorPeriodo Then strSQL = "SELECT * FROM Recibo WHERE IdCliente = @IdCliente AND DiaRecibo BETWEEN @DiaInicial AND @DiaFinal ORDER BY NumRecibo"
        Dim command As FbCommand
        command = New FbCommand(strSQL, conexaoFB)
        command.Parameters.Add("@IdCliente", FbDbType.Integer).Value = IdClienteX
        ' Both date parameters are added whichever query was chosen.
        command.Parameters.Add("@DiaInicial", FbDbType.Date).Value = dteInicial
        command.Parameters.Add("@DiaFinal", FbDbType.Date).Value = dteFinal

        '================= Preenchimento dataset
        Try
            objAdaptador.SelectCommand = command
            ' The connection is not opened here; Fill opens a closed connection and closes it
            ' again itself.
            objAdaptador.Fill(dSetRecibo, "Recibos")
            Exit Sub
        Catch Ex As Exception
            MsgBox("ERRO ao acessar o banco de dados." & vbCrLf & Ex.Message & vbCrLf & "-Preencher_dSetRecibo-", MsgBoxStyle.Critical, "ERRO...")
            Exit Sub
        Finally
            conexaoFB.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Refills table "email" of dSetEmail with every row of Email; returns False after a message
    ''' box on error.
    ''' </summary>
    Public Function Preencher_dSetEmail() As Boolean
        If dSetEmail.Tables.Count > 0 Then
            dSetEmail.Tables.Clear()
        End If

        '================= Preenchimento dataset

        Try
            conexaoFB.Open()
            Dim objCommand As FbCommand
            Dim strSQL As String = String.Empty
            strSQL = "SELECT * FROM Email"
            objCommand = New FbCommand(strSQL, conexaoFB)
            objAdaptador.SelectCommand = objCommand
            objAdaptador.Fill(dSetEmail, "email")
            Return True

        Catch Ex As Exception
            MsgBox("Banco de dados com problemas." & vbCrLf & _
                   "O sistema retornou: -Preencher_dSetEmail- " & Ex.Message, MsgBoxStyle.Critical, "ERRO...")
            Return False
        Finally
            conexaoFB.Close()
        End Try
    End Function
    ''' <summary>
    ''' Blank or whitespace-only input returns False; otherwise the text passes when any part of it
    ''' matches MatchEmailPattern, since the pattern has no anchors.
    ''' </summary>
    Public Function IsValidEmail(ByVal strEmail As String) As Boolean
        strEmail = Trim(strEmail)
        If String.IsNullOrWhiteSpace(strEmail) Then Return False
        Return System.Text.RegularExpressions.Regex.IsMatch(strEmail, MatchEmailPattern)
    End Function

    ''' <summary>
    ''' Parses serialKey.txt as ValidarSerial_CadastroAnual does, but the first field must be longer
    ''' than six characters and its first six become strEquipamento. A key for eRecibo is valid when
    ''' strEquipamento equals the installation number, or otherwise until diaExpira; most rejections
    ''' set shareShow.
    ''' </summary>
    Public Function ValidarSerial_NumEquip_SemLimite() As Boolean
        shareShow = False
        strNomeEmpresa = strNomeEmpresaStandard
        Dim strSerialKey As String = String.Empty
        strSerialKey = LerCriarSerialKey()

        If strSerialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            shareShow = True
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        Else
            strNumeroSerial = strSerialKey
        End If

        strSerialKey = DescriptografarString(strSerialKey)
        If strSerialKey = String.Empty Then
            strNumeroSerial = strNomeEmpresaStandard
            serialValido = False
            shareShow = True
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        End If

        Dim strtemp As String = strSerialKey
        Dim arrChars As Char()
        arrChars = strtemp.ToCharArray()

        Dim strDescricao As String = String.Empty
        Dim strDiaExpira As String = String.Empty
        Dim strInfo As String = String.Empty

        Dim intCode As Integer = 0
        For Each item In arrChars
            If item = "*" Then
                intCode += 1
            Else
                Select Case intCode
                    Case 0
                        strDescricao &= item
                    Case 1
                        strDiaExpira &= item
                    Case 2
                        strInfo &= item
                End Select
            End If
        Next
        strEquipamento = strDescricao
        ' A field of exactly six characters is rejected as well; more are required.
        If strEquipamento.Length > 6 Then
            strEquipamento = strEquipamento.Substring(0, 6)
        Else
            shareShow = True
            serialValido = False
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        End If
        Date.TryParse(strDiaExpira, diaExpira)

        If strInfo.Length <> 3 Then

            serialValido = False
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Return False
        End If

        strServidorCliente = strInfo.Substring(2, 1)

        Dim strSerialProg As String = strInfo.Substring(0, 2)
        Try
            Dim programNum As Integer = 0
            Integer.TryParse(strSerialProg, programNum)
            strPrograma = arrPrograma(programNum).ToString
        Catch Ex As Exception
            strPrograma = "Teste"
        End Try

        If strPrograma = "eRecibo" Then
        Else
            serialValido = False
            shareShow = True
            Return False
        End If

        '==================== Estas condições são definidas na tela Registro
        If strEquipamento = strNumeroInstalacaoCADthor Then

            ' Matching the installation number read from ethere.dll makes the key valid regardless
            ' of the expiry date.
            serialValido = True
            Return True
        Else
            ' A diaExpira left at DateTime.MinValue by a failed parse never passes; the comparison
            ' includes the time of day, so the limit is the exact expiry moment.
            If Now <= diaExpira Then
                serialValido = True
                Return True
            End If

        End If

        ' Reached when the equipment code differs and the expiry has passed; serialValido keeps
        ' whatever value it had before this call.
        Return False

    End Function
    ''' <summary>
    ''' Reads serialKey.txt and decrypts it expecting two "*" fields, a name and a three-character
    ''' info field; only program code "06" marks the serial valid. Every other outcome sets
    ''' addClique and shareShow, takes serialValido from Verificar_CliquesPermitidos so the trial
    ''' stays usable within the limit, and sets strPrograma to "Teste".
    ''' </summary>
    Public Sub ValidarSerial_SemLimite()

        strNomeEmpresa = strNomeEmpresaStandard
        Dim strSerialKey As String = String.Empty
        strSerialKey = LerCriarSerialKey()

        If strSerialKey = String.Empty Then
            addClique = True
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Exit Sub
        Else
            strNumeroSerial = strSerialKey
        End If
        strSerialKey = DescriptografarString(strSerialKey)
        If strSerialKey = String.Empty Then
            'ADICIONAR UM CLIQUE
            addClique = True
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Exit Sub
        End If

        Dim strtemp As String = strSerialKey
        Dim arrChars As Char()
        arrChars = strtemp.ToCharArray()

        Dim strDescricao As String = String.Empty
        Dim strInfo As String = String.Empty

        Dim intCode As Integer = 0
        ' A key with an expiry field in the middle puts the date text into strInfo, whose length
        ' is then not 3, so such keys take the trial path.
        For Each item In arrChars
            If item = "*" Then
                intCode += 1
            Else
                Select Case intCode
                    Case 0
                        strDescricao &= item
                    Case 1
                        strInfo &= item
                End Select
            End If
        Next
        strNomeEmpresa = strDescricao
        If strInfo.Length <> 3 Then
            addClique = True
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Exit Sub
        End If

        strServidorCliente = strInfo.Substring(2, 1)

        Dim strSerialProg As String = strInfo.Substring(0, 2)
        ' strInfo has exactly three characters here, so the code is always two characters and must
        ' be "06".
        If strSerialProg = "06" Then 'programa eRecibo
            serialValido = True
            Dim programNum As Integer = 0
            ' TryParse of "06" gives 6, which selects "eRecibo".
            Integer.TryParse(strSerialProg, programNum)
            strPrograma = arrPrograma(programNum).ToString
            Exit Sub
        Else
            addClique = True
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Like ValidarSerial_SemLimite but returns the verdict and leaves addClique alone; code "00"
    ''' keeps the trial status by use count without changing strPrograma, and any other code is
    ''' invalid outright.
    ''' </summary>
    Public Function ValidarSerial_SemLimite_OLD() As Boolean
        '=== não usada

        strNomeEmpresa = strNomeEmpresaStandard
        Dim strSerialKey As String = String.Empty
        strSerialKey = LerCriarSerialKey()

        If strSerialKey = String.Empty Then
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Return False
        Else
            strNumeroSerial = strSerialKey
        End If
        strSerialKey = DescriptografarString(strSerialKey)
        If strSerialKey = String.Empty Then
            'ADICIONAR UM CLIQUE
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Return False
        End If

        Dim strtemp As String = strSerialKey
        Dim arrChars As Char()
        arrChars = strtemp.ToCharArray()

        Dim strDescricao As String = String.Empty
        Dim strInfo As String = String.Empty

        Dim intCode As Integer = 0
        For Each item In arrChars
            If item = "*" Then
                intCode += 1
            Else
                Select Case intCode
                    Case 0
                        strDescricao &= item
                    Case 1
                        strInfo &= item
                End Select
            End If
        Next
        strNomeEmpresa = strDescricao
        If strInfo.Length <> 3 Then
            shareShow = True
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Return False
        End If

        strServidorCliente = strInfo.Substring(2, 1)

        Dim strSerialProg As String = strInfo.Substring(0, 2)
        If strSerialProg = "06" Then 'programa eRecibo
            serialValido = True
            Dim programNum As Integer = 0
            Integer.TryParse(strSerialProg, programNum)
            strPrograma = arrPrograma(programNum).ToString
            Return True
        ElseIf strSerialProg = "00" Then
            shareShow = True
            serialValido = Verificar_CliquesPermitidos()
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            Return False
        Else
            shareShow = True
            serialValido = False
            strNumeroSerial = "Veja o menu Serial/Obter Serial"
            strPrograma = "Teste"
            Return False
        End If

    End Function
    ''' <summary>
    ''' True while the use count is at most cliquesPermitidos; Integer.TryParse sets intCliquesAtual
    ''' to 0 when strCliquesPermitidos is not a plain integer, so the -1 start value never survives
    ''' and such text passes.
    ''' </summary>
    Public Function Verificar_CliquesPermitidos() As Boolean
        Dim intCliquesAtual As Integer = -1
        Integer.TryParse(strCliquesPermitidos, intCliquesAtual)
        If intCliquesAtual > cliquesPermitidos Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Mono's DataGridView makes no column for a Byte() field (an array is a collection), so the grids' column
    ''' indexes would not match their table's; this puts those columns back, hidden, where .NET has them.
    ''' </summary>
    Public Sub IncluirColunasBinarias(dgv As DataGridView)
        ' Only a DataSource that is itself a DataTable is handled; grids bound through a DataView
        ' or BindingSource are left unchanged.
        Dim tabela As DataTable = TryCast(dgv.DataSource, DataTable)
        If tabela Is Nothing Then Exit Sub
        For Each coluna As DataColumn In tabela.Columns
            If coluna.DataType Is GetType(Byte()) Then
                ' One put back before stays first when the grid is bound again: it goes back to its place.
                If dgv.Columns.Contains(coluna.ColumnName) Then dgv.Columns.Remove(coluna.ColumnName)
                ' Columns are visited in ordinal order, so each insert lands at its table position
                ' with the earlier ones already placed: a table (Id, Foto, Nome) shown in a grid
                ' with (Id, Nome) becomes (Id, Foto, Nome). A same-named column already in the
                ' grid is replaced, so the binary column ends up hidden on both runtimes.
                dgv.Columns.Insert(coluna.Ordinal, New DataGridViewImageColumn With {.Name = coluna.ColumnName, .DataPropertyName = coluna.ColumnName, .Visible = False})
            End If
        Next
    End Sub
    Public Sub AddClique_ethereDLL()
        Dim strPath As String
        strPath = System.IO.Path.GetFullPath(System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData)) & "\ethere.dll"

        Dim file As FileInfo = New FileInfo(strPath)

        If file.Exists = False Then
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        End If
        Dim strLinha1 As String = String.Empty
        Dim strLinha2 As String = String.Empty
        Dim intClick As Integer
        Dim objStreamReader As New StreamReader(strPath, System.Text.Encoding.UTF8, False)
        Try
            strLinha1 = objStreamReader.ReadLine
            strLinha2 = objStreamReader.ReadLine
            strLinha2 = DescriptografarNumero(strLinha2)
            intClick = 0
            Integer.TryParse(strLinha2, intClick)
            intClick = intClick + 1
            strCliquesPermitidos = intClick.ToString
            strCliquesPermitidos = CriptografarNumero(strCliquesPermitidos)
        Catch Ex As Exception
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        Finally
            objStreamReader.Close()
        End Try

        Dim objFileStream As New FileStream(strPath, FileMode.Create, FileAccess.Write)
        Dim objStreamWriter As New StreamWriter(objFileStream)
        Try
            objStreamWriter.WriteLine(strLinha1)
            objStreamWriter.WriteLine(strCliquesPermitidos)
        Catch Ex2 As Exception
            strCliquesPermitidos = (cliquesPermitidos + 1).ToString
            Exit Sub
        Finally
            objStreamWriter.Close()
            objFileStream.Close()
        End Try
    End Sub

End Module
