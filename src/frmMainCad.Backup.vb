Option Compare Text

Imports System.IO

Partial Public Class frmMainCad
    Inherits System.Windows.Forms.Form

    'SEM USO - MORTO - APENAS MANTER PARA CONFERENCIA
    'MOrto
    Private Sub PreencherCadastro_OLD(ByVal indexCmbNome As Integer)
        Dim bArray As Byte()
        Dim dtBirth As DateTime
        Dim mstream As System.IO.MemoryStream
        Dim strCPfOrCnpj As String


        'Verificar se o pnlCardastro está sendo usado para novo cadastro:
        novoCadastro = False 'Faz distinto o uso do formulário pnlCadastro
        lblNovoCadastro.Visible = False 'Informa que o pnlCadastro não está em modo de inclusão
        btnExcluirCadMax.Enabled = True
        btnNovoCadMax.Enabled = True
        btnSalvarCadMax.Enabled = False


        '---------------Coleta dos dados----------------------------
        'PRIMEIRO, PREENCHA A TELA com os dados encotrados,
        'SEGUNDO, salve as informações digitadas (por ultimo, pois este método grava o select do cmbNome, 
        'disparando seu evento)
        If dSetCliente.Tables(0).Rows(indexCmbNome)(1) IsNot Nothing Then
            txtNome.Text = dSetCliente.Tables(0).Rows(indexCmbNome)(1).ToString 'nome
        Else
            txtNome.Text = ""
        End If
        txtNome.Text = Trim(txtNome.Text)
        strNomeCliente = Trim(txtNome.Text)
        txtEndereco.Text = Trim(dSetCliente.Tables(0).Rows(indexCmbNome)(2).ToString()) 'endereco
        txtCidade.Text = Trim(dSetCliente.Tables(0).Rows(indexCmbNome)(3).ToString())
        cmbUF.Text = dSetCliente.Tables(0).Rows(indexCmbNome)(4).ToString()
        txtCep.Text = dSetCliente.Tables(0).Rows(indexCmbNome)(5).ToString()
        txtTelefone.Text = Trim(dSetCliente.Tables(0).Rows(indexCmbNome)(6).ToString()) 'telefone
        dtBirth = System.Convert.ToDateTime("01/01/1000")
        DateTime.TryParse(dSetCliente.Tables(0).Rows(indexCmbNome)(7).ToString(), dtBirth)
        txtDiaCadastro.Text = Format(dtBirth, "dd/MM/yyyy")  'data cadastro
        dtBirth = System.Convert.ToDateTime("01/01/1000")
        DateTime.TryParse(dSetCliente.Tables(0).Rows(indexCmbNome)(8).ToString(), dtBirth)
        If dtBirth <= Convert.ToDateTime("01/01/1000") Then 'aniversario
            txtAniversario.Text = ""
        Else
            txtAniversario.Text = Format(dtBirth, "dd/MM/yyyy")
        End If
        txtComentario.Text = Trim(dSetCliente.Tables(0).Rows(indexCmbNome)(9).ToString()) 'comentário
        txtEmail.Text = Trim(dSetCliente.Tables(0).Rows(indexCmbNome)(10).ToString()) 'email
        'capturando o CPFCNPJ
        If dSetCliente.Tables(0).Rows(indexCmbNome)(11) IsNot Nothing Then
            strCPfOrCnpj = dSetCliente.Tables(0).Rows(indexCmbNome)(11).ToString 'cpfCnpj
            ' A formatted CPF such as "000.000.000-00" has 14 characters and a formatted CNPJ has
            ' 18, so anything longer than 14 is shown as CNPJ.
            If strCPfOrCnpj.Length > 14 Then 'é um cnpj

                rdCnpj.Checked = True
                txtCpf.Text = strCPfOrCnpj
                txtCpf.Mask = "00,000,000/0000-00" 'mask para o CNPJ
            Else 'é um CPF
                rdCPF.Checked = True
                txtCpf.Text = strCPfOrCnpj
                txtCpf.Mask = "000,000,000-00" 'mask para o CPF
            End If
        Else

            rdCPF.Checked = True
            txtCpf.Text = String.Empty
            txtCpf.Mask = "000,000,000-00" 'mask para o CPF
        End If
        strCpfCliente = Trim(txtCpf.Text)

        'Tratando a foto:
        ApagarImagem(Me.picFoto)
        strPathFoto = String.Empty
        If dSetCliente.Tables(0).Rows(indexCmbNome)(12) Is Nothing Or dSetCliente.Tables(0).Rows(indexCmbNome)(12) Is System.DBNull.Value Then
            strPathFoto = String.Empty
            bArray = Nothing
        Else 'tem foto:
            bArray = CType(dSetCliente.Tables(0).Rows(indexCmbNome)(12), Byte())
        End If

        'Exibir a imagem:
        'tratamento da foto (colocar na imagem)
        'Pesquise: Converter byte()  em imagem vb.net
        'http://www.vbforums.com/showthread.php?254082-Display-image-from-Database
        'http://www.daniweb.com/software-development/vbnet/threads/164792
        'voltei a usar o sistema do post acima, pois IDbDataParameter objDataParameter não funcionava para o manipulador
        '.AddWithValue (adicionando FormImagemLimpa(), que não exibia imagem
        'voltei a usar imagens no formato long binary
        mstream = ConvertBytesToMemoryStream(bArray)
        ' With no usable photo bytes the method stops here and the picture box stays empty.
        If mstream Is Nothing Then
            Exit Sub
        End If
        picFoto.Image = System.Drawing.Image.FromStream(mstream)
        picFoto.SizeMode = PictureBoxSizeMode.StretchImage


    End Sub

    'Público atual
    Private Sub mnuCopiarDadosX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuCopiarDadosX.Click, tstBackup.Click
        ' Shared by the menu item and the toolbar button.
        CopiarDatabase()
    End Sub

    ''' <summary>
    ''' Copies erecibo.fdb from the startup folder to Backup under a new dated, numbered name. The
    ''' source file is never changed.
    ''' </summary>
    Private Sub CopiarDatabase()
        Dim _nomeBackup As String 'caminho completo do backup
        Const extensao As String = ".fdb"
        Dim novoNome As String
        Dim nomeSemExtensao As String
        Dim nomeOriginalBanco As String 'registra o arquivo de backup
        Dim localOriginalBanco As String 'origem do banco
        Dim caminhoDoBackup As String 'diretório de destino
        Dim msgBackup As MsgBoxResult
        Dim destino As String = ""
        Dim primeiraCopia As Boolean = False
        Dim haBackup As Boolean = False
        Dim appPath As String = Application.StartupPath
        Try
            ' The Backup folder is created on first use. Any failure ends the backup before the
            ' user is asked anything.
            If My.Computer.FileSystem.DirectoryExists(appPath & "\Backup") Then
            Else
                Try
                    My.Computer.FileSystem.CreateDirectory(appPath & "\Backup")
                Catch ex As Exception
                    MsgBox("Impossível criar diretório de backup." & vbNewLine & "O sistema retornou: " & ex.Message,
                           MsgBoxStyle.Information, "Criar pasta...")
                    Exit Sub
                End Try
            End If
        Catch ex As Exception ' The path is invalid or the user has insufficient permissions.
            MsgBox("Pasta sem acesso." & "Mensagem do sistema: " & ex.Message, MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try
        msgBackup = MsgBox("O backup do banco de dados é gravado na pasta '\Backup', na pasta de instalação do " &
                           "programa." & vbNewLine & "Tem o formato 'erecibo_Ano_Mês_Dia' para facilitar a identificação.",
                           MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Copiar banco de dados...")
        If msgBackup = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        ' The name is computed after the confirmation, so it reflects the files present at copy
        ' time.
        novoNome = CriarNomeBackup_Full("erecibo") 'cria o nome de destino
        novoNome = novoNome & extensao

        'Copiando o arquivo:
        'caminho incluindo o nome do arquivo de origem:
        nomeOriginalBanco = Application.StartupPath & "\erecibo.fdb"
        'caminho do backup incluindo o novo nomeBakcup:
        caminhoDoBackup = Application.StartupPath & "\Backup"
        caminhoDoBackup = caminhoDoBackup & "\" & novoNome
        Try
            ' The target name is new, so no earlier backup is replaced. The copy with shell dialogs
            ' (UIOption) fails under Mono for any path; an error is shown by the Catch below.
            My.Computer.FileSystem.CopyFile(nomeOriginalBanco, caminhoDoBackup)
        Catch ex As Exception 'Erro ao copiar o arquivo
            MsgBox("Erro ao copiar banco de dados. O sistema retornou:" & vbNewLine & ex.Message)
            Exit Sub
        End Try

        MsgBox("e-Recibo - backup do banco de dados efetuado com sucesso!" & vbNewLine &
               "Eventualmente faça uma cópia para um pendrive, DVD, nuvem...", MsgBoxStyle.Information,
               "Cópia concluída...")
    End Sub

    'Público atual
    'Cópia do banco para segurança
    Private Sub CopiarDatabase_OLD()
        Dim _nomeBackup As String 'caminho completo do backup
        Const extensao As String = ".accdb"
        Dim novoNome As String
        Dim nomeSemExtensao As String
        Dim nomeOriginalBanco As String 'registra o arquivo de backup
        Dim localOriginalBanco As String 'origem do banco
        Dim caminhoDoBackup As String 'diretório de destino
        Dim msgBackup As MsgBoxResult
        Dim destino As String = ""
        Dim primeiraCopia As Boolean = False
        Dim haBackup As Boolean = False
        Dim appPath As String = Application.StartupPath
        Try
            If My.Computer.FileSystem.DirectoryExists(appPath & "\Backup") Then
            Else
                Try
                    My.Computer.FileSystem.CreateDirectory(appPath & "\Backup")
                Catch ex As Exception
                    MsgBox("Impossível criar diretório de backup." & vbNewLine & "O sistema retornou: " & ex.Message,
                           MsgBoxStyle.Information, "Criar pasta...")
                    Exit Sub
                End Try
            End If
        Catch ex As Exception ' The path is invalid or the user has insufficient permissions.
            MsgBox("Pasta sem acesso." & "Mensagem do sistema: " & ex.Message, MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try
        msgBackup = MsgBox("O backup do banco de dados é gravado na pasta '\Backup', na pasta de instalação do " &
                           "programa." & vbNewLine & "Tem o formato 'eRecibo_Ano_Mês_Dia' para facilitar a identificação.",
                           MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Copiar banco de dados...")
        If msgBackup = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        novoNome = CriarNomeBackup_Full("eRecibo") 'cria o nome de destino
        novoNome = novoNome & extensao

        'Copiando o arquivo:
        'caminho incluindo o nome do arquivo de origem:
        nomeOriginalBanco = Application.StartupPath & "\erecibo.accdb"
        'caminho do backup incluindo o novo nomeBakcup:
        caminhoDoBackup = Application.StartupPath & "\Backup"
        caminhoDoBackup = caminhoDoBackup & "\" & novoNome
        Try
            My.Computer.FileSystem.CopyFile(nomeOriginalBanco, caminhoDoBackup,
             Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, 'exibe erro do sistema
            Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing) '---- 'permite cancelar;
        Catch ex As Exception 'Erro ao copiar o arquivo
            MsgBox("Erro ao copiar banco de dados. O sistema retornou:" & vbNewLine & ex.Message)
            Exit Sub
        End Try

        MsgBox("CadatroMax - backup do banco de dados efetuado com sucesso!" & vbNewLine &
               "Eventualmente faça uma cópia para um pendrive, DVD, nuvem...", MsgBoxStyle.Information,
               "Cópia concluída...")
    End Sub


    ''' <summary>
    ''' Builds a backup name "&lt;nomeBackup&gt;_yyyy_MM_dd" for today and, while a file of that
    ''' name plus ".fdb" exists in the Backup folder, adds or raises a number in parentheses. It
    ''' returns the name without the extension, so the caller must add ".fdb" itself. The first copy
    ''' of a day has no number and the second gets "(2)".
    ''' </summary>
    Private Function CriarNomeBackup_Full(ByVal nomeBackup As String) As String
        ' The existence check always uses ".fdb", so the name is unique only among ".fdb" files in
        ' the Backup folder.
        Const extensao As String = ".fdb"
        Dim cont As Integer = 2
        Dim aux As Integer
        Dim tamanhoNomeBackup As Integer = Trim(nomeBackup).Length 'informa o tamanho do nome
        ' "_yyyy_MM_dd" is always 11 characters because the day and month are zero-padded. For
        ' "erecibo" (7) this gives 18, the length of a name that has no number yet.
        tamanhoNomeBackup = tamanhoNomeBackup + 11 'acrescenta o tamanho de "_Ano_Mês_Dia"
        Dim matcher As String = ""
        Dim c As String
        Dim c1 As String
        Dim nomeComNumero As String
        Dim nomeSemNumero As String
        Dim nomeSemExtensao As String
        Dim diretorioOriginal As String = Application.StartupPath & "\Backup"
        Dim dia As String
        Dim ano As String
        Dim mes As String
        Dim dataAtual As String
        Dim controleLoop As Integer
        Dim caminhoComNumeroMaisExt As String

        dia = Format(Now.Date, "dd")
        mes = Format(Now.Date, "MM")
        ano = Format(Now.Date, "yyyy")
        dataAtual = nomeBackup & "_" & ano & "_" & mes & "_" & dia

        'checa se o nome do backup já existe:
        caminhoComNumeroMaisExt = Path.Combine(diretorioOriginal, dataAtual & extensao)
        controleLoop = 5
        ' The loop ends only when the candidate path does not exist. Each pass reads the number
        ' back out of dataAtual, so the name and the path must stay in step.
        While controleLoop = 5 'Loop inicial para começar sem número e passar por todas as possibilidades idependente de quantos números forem.
            If File.Exists(caminhoComNumeroMaisExt) Then '-------------------existe-------------------------
                'existe e tem número
                If dataAtual.Length = tamanhoNomeBackup Then
                    'o nome da data não tem número nem ponto
                    dataAtual = dataAtual & "(" & cont & ")"
                    ' Base length 18 means no suffix yet: "erecibo_yyyy_MM_dd" becomes
                    ' "erecibo_yyyy_MM_dd(2)".
                    caminhoComNumeroMaisExt = Path.Combine(diretorioOriginal, dataAtual & extensao)
                ElseIf dataAtual.Length = tamanhoNomeBackup + 3 Then
                    'tem número e parêntesis, captura o número e soma-o com mais 1
                    matcher = dataAtual.Substring(tamanhoNomeBackup + 1, 1) 'captura o número
                    ' Length base+3 means a single digit in parentheses. The digit sits at index
                    ' base+1, right after "(". For example "(2)" becomes "(3)".
                    cont = Convert.ToInt32(matcher) 'transforma em inteiro
                    cont = cont + 1 'soma o instanciovo com mais um
                    ' The name is rebuilt from the fixed-length base, so the old suffix is dropped
                    ' rather than stacked.
                    dataAtual = dataAtual.Substring(0, tamanhoNomeBackup) & "(" & cont & ")"
                    '1a parte + ( + cont
                    caminhoComNumeroMaisExt = Path.Combine(diretorioOriginal, dataAtual & extensao)
                Else
                    'nome superior a 4 digitos
                    'pega o numero entre os parêntesis e soma 1, para formar o novo numero de backup
                    c = dataAtual.Substring(tamanhoNomeBackup + 1, dataAtual.Length - 2 - tamanhoNomeBackup)
                    ' Two or more digits: the text between "(" and ")" has length Length-2-base.
                    ' For "(10)", 22-2-18 = 2 characters, "10", so the next name gets "(11)".
                    cont = Convert.ToInt32(c) 'transforma em inteiro
                    cont = cont + 1 'soma o instanciovo com mais um
                    dataAtual = dataAtual.Substring(0, tamanhoNomeBackup) & "(" & cont & ")"
                    caminhoComNumeroMaisExt = Path.Combine(diretorioOriginal, dataAtual & extensao)
                End If
            Else '-------------------foi criado, não existe mais------------------
                controleLoop = 10 '18070314
            End If
        End While
        Return dataAtual 'nome sem a extensao --- resultado
    End Function


    'independente de extensao
    Private Sub mnuRestaurarDadosX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRestaurarDadosX.Click
        ' This is the first of two confirmations. The second comes after a file is chosen.
        Dim msgRetoredados As MsgBoxResult
        msgRetoredados = MsgBox("O banco de dados será substituído pelo backup disponível para recuperação." & vbNewLine &
                  "Continue e selecione um backup válido para restaurar.", MsgBoxStyle.Critical + MsgBoxStyle.OkCancel,
                                "Recuperação da base de dados...")
        If msgRetoredados = MsgBoxResult.Cancel Then
            Exit Sub
        End If
        RestaurarBancoDeDados()
    End Sub
    'Método para Copiar a database para outro lugar
    'Público Atual
    Private Sub RestaurarBancoDeDados()
        Dim haBackup As Boolean = False
        Dim criarBanco As Boolean
        Dim nomeBackup As String = ""
        Dim restauracaoEfetuada As Boolean = False
        Dim dir As String
        Dim dirOriginal As String = Application.StartupPath
        Dim caminhoBanco As String
        Dim nomeOriginalBanco As String = String.Empty 'registra o arquivo de backup
        Dim localOriginalBanco As String 'localOriginal do banco
        Dim caminhoBackup As String 'diretório de destino

        'Escolhe o backup a ser usado
        Try
            If My.Computer.FileSystem.DirectoryExists(dirOriginal & "\Backup") Then
                dir = dirOriginal & "\Backup"
            Else
                ' Without a Backup folder, the dialog opens in the startup folder.
                dir = dirOriginal
            End If
        Catch ex As Exception ' The path is invalid or the user has insufficient permissions.
            MsgBox("Pasta sem permissão de acesso." & vbNewLine & "O sistema retornou: -RestaurarBancoDeDados- " & ex.Message,
                   MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try
        ' A save dialog is used to pick the source file. OverwritePrompt is off so that choosing
        ' an existing backup raises no "replace?" question.
        Dim dlg As New SaveFileDialog()
        ' Cancel in the file dialog leaves without copying. Cancel in the confirmation opens the
        ' file dialog again.
        While haBackup = False
            dlg.Filter = "Banco de dados Firebird(*.fdb)|*.fdb|All files (*.*)|*.*"
            dlg.Title = "Restaurar o banco de dados(erecibo) do eRecibo."
            dlg.InitialDirectory = dir 'diretório de backup
            dlg.FileName = ""
            dlg.OverwritePrompt = False
            If dlg.ShowDialog() = DialogResult.OK Then
                If dlg.FileName.Length > 0 Then
                    nomeBackup = dlg.FileName 'captura o nome do backup
                    Dim msgRestaurar As MsgBoxResult 'se no OK, replica o banco de dados; se Cancel, uma nova janela de escolha do arquivo
                    msgRestaurar = MsgBox("O banco de dados atual será substituído pelo backup." & vbNewLine &
                             "Continua a restauração??",
                             MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Restaurar banco de dados...")
                    If msgRestaurar = MsgBoxResult.Ok Then
                        haBackup = True
                    Else
                        haBackup = False 'continua a copia por outro backup
                    End If
                Else
                    haBackup = False
                End If
            Else
                Exit Sub
            End If
        End While
        'Copiando o arquivo
        'caminho incluindo o nome do arquivo de origem:
        caminhoBanco = dirOriginal & "\erecibo.fdb"
        caminhoBackup = nomeBackup 'caminho do backup incluindo o novo nomeBakcup:
        Try
            ' Overwrite is True: the live database file is replaced.
            My.Computer.FileSystem.CopyFile(caminhoBackup, caminhoBanco, True)
        Catch ex As Exception 'Erro ao copiar o arquivo
            MsgBox("Usuário sem permissão para efetuar procedimento." & vbNewLine & "O sistema retornou: -RestaurarBancoDeDados- " & ex.Message,
                   MsgBoxStyle.Information, "ERRO...")
            Exit Sub
        End Try
        MsgBox("Cópia do banco de dados RESTAURADA com sucesso!" & vbNewLine &
               "Reinicie o programa para usar o banco restaurado.", MsgBoxStyle.Information,
               "Restauração completada...")
        End 'fecha o programa
    End Sub


    'Método para Copiar a database para outro lugar
    'independente de extensao
    'Público Atual - Intencão de Morte
    Private Sub RestaurarBancoDeDados_OLD()
        'BancoOriginal.accdb ----- Deve estar na mesma pasta do backup escolhido
        Dim haBackup As Boolean = False
        Dim criarBanco As Boolean
        Dim nomeBackup As String = ""
        Dim restauracaoEfetuada As Boolean = False
        Dim dir As String
        Dim dirOriginal As String = Application.StartupPath
        Dim caminhoBanco As String
        Dim nomeOriginalBanco As String = String.Empty 'registra o arquivo de backup
        Dim localOriginalBanco As String 'localOriginal do banco
        Dim caminhoBackup As String 'diretório de destino

        'Escolhe o backup a ser usado
        Try
            If My.Computer.FileSystem.DirectoryExists(dirOriginal & "\Backup") Then
                dir = dirOriginal & "\Backup"
            Else
                dir = dirOriginal
            End If
        Catch ex As Exception ' The path is invalid or the user has insufficient permissions.
            MsgBox("Pasta sem permissão de acesso." & vbNewLine & "O sistema retornou: -RestaurarBancoDeDados- " & ex.Message,
                   MsgBoxStyle.Information, "Sem acesso...")
            Exit Sub
        End Try
        Dim dlg As New SaveFileDialog()
        While haBackup = False
            dlg.Filter = "Banco de dados Access(*.accdb)|*.accdb|All files (*.*)|*.*"
            dlg.Title = "Restaurar o banco de dados do eRecibo."
            dlg.InitialDirectory = dir 'diretório de backup
            dlg.FileName = ""
            dlg.OverwritePrompt = False
            If dlg.ShowDialog() = DialogResult.OK Then
                If dlg.FileName.Length > 0 Then
                    nomeBackup = dlg.FileName 'captura o nome do backup
                    Dim msgRestaurar As MsgBoxResult 'se no OK, replica o banco de dados; se Cancel, uma nova janela de escolha do arquivo
                    msgRestaurar = MsgBox("O banco de dados atual será substituído pelo backup." & vbNewLine &
                             "Continua a restauração??",
                             MsgBoxStyle.Information + MsgBoxStyle.OkCancel, "Restaurar banco de dados...")
                    If msgRestaurar = MsgBoxResult.Ok Then
                        haBackup = True
                    Else
                        haBackup = False 'continua a copia por outro backup
                    End If
                Else
                    haBackup = False
                End If
            Else
                Exit Sub
            End If
        End While
        'Copiando o arquivo
        'caminho incluindo o nome do arquivo de origem:
        caminhoBanco = dirOriginal & "\erecibo.accdb"
        caminhoBackup = nomeBackup 'caminho do backup incluindo o novo nomeBakcup:
        Try
            My.Computer.FileSystem.CopyFile(caminhoBackup, caminhoBanco, True)
        Catch ex As Exception 'Erro ao copiar o arquivo
            MsgBox("Usuário sem permissão para efetuar procedimento." & vbNewLine & "O sistema retornou: -RestaurarBancoDeDados- " & ex.Message,
                   MsgBoxStyle.Information, "ERRO...")
            Exit Sub
        End Try
        MsgBox("Cópia do banco de dados RESTAURADA com sucesso!" & vbNewLine &
               "Reinicie o programa para usar o banco restaurado.", MsgBoxStyle.Information,
               "Restauração completada...")
        End 'fecha o programa
    End Sub

    Private Sub tstSair_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tstSair.Click
        Me.Close()
    End Sub

    Private Sub tstSegurança_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tstSeguranca.Click
        ' Not modal, so the main form stays usable.
        frmSegurança.Show()
    End Sub

    ''' <summary>
    ''' A minimized calendar is restored and kept on top. Otherwise it is only shown.
    ''' </summary>
    Private Sub mnuCalendarioX_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuCalendarioX.Click
        frmCalend.Visible = True
        If frmCalend.WindowState = FormWindowState.Minimized Then
            frmCalend.WindowState = FormWindowState.Normal
            frmCalend.TopMost = True
        Else
            frmCalend.Show()
        End If
    End Sub

    Private Sub mnuCalculadoraX_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuCalculadoraX.Click
        Dim calc As Integer
        Try
            ' Shell throws if the file is missing. The fixed path assumes Windows is on C:.
            calc = Shell("C:\Windows\system32\calc.exe", AppWinStyle.NormalFocus)
        Catch ex As Exception
            MsgBox("Calculadora não localizada...", MsgBoxStyle.Information, "Pasta esperada: C:\Windows\system32\calc.exe, mas não encontrada.")
        End Try
    End Sub

    Private Sub mnuSenhaX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuSenhaX.Click
        ' Modal: the main form waits until the password screen closes.
        frmSenhaMaster.ShowDialog()
    End Sub

    ''' <summary>
    ''' Deletes the XML, then writes the window position and size to row 0 of dSetConfig with its
    ''' schema. It needs the one-row table built by Criar_dSetConfig_SemUso. Errors are ignored.
    ''' </summary>
    Private Sub SaveSizeLocationForm_SemUso()
        'Coleta os dados de tela para salvar no xml
        'realiza a funcao: Part: Configurações do eRecibo - OverView Part-02
        Dim pathXmlConfig As String = Application.StartupPath & "\ereciboConfig.xml"
        Dim fInfo As FileInfo = New FileInfo(pathXmlConfig)
        If fInfo.Exists Then
            Try
                File.Delete(pathXmlConfig)
            Catch ex As Exception
            End Try
        End If
        Try
            dSetConfig.Tables(0).Rows(0)(0) = Me.Location.X.ToString
            dSetConfig.Tables(0).Rows(0)(1) = Me.Location.Y.ToString
            dSetConfig.Tables(0).Rows(0)(2) = Me.Size.Width.ToString
            dSetConfig.Tables(0).Rows(0)(3) = Me.Size.Height.ToString
            dSetConfig.WriteXml(pathXmlConfig, XmlWriteMode.WriteSchema)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub LerereciboConfig_SemUso()
        'Ler as configurações colocando-as nas variaveis
        Dim pathXmlConfig As String = Application.StartupPath & "\ereciboConfig.xml"
        Dim fInfo As FileInfo = New FileInfo(pathXmlConfig)
        If Not fInfo.Exists Then
            'Por enquanto, o programa prossegue
            'Posteriormente, ao ler o xml, o erro foi tratado, 
            Exit Sub
        End If
        ' Any read or conversion error is swallowed, keeping whatever values were already set.
        Try 'Não dá pra usar um For Each, pois a primeira linha não possui dados
            ' ReadSchema expects the schema to be inside the file, as written with WriteSchema.
            dSetConfig.ReadXml(pathXmlConfig, XmlReadMode.ReadSchema)
            ' An empty file or an empty table leaves the position and size variables as they were.
            If dSetConfig.Tables.Count <= 0 Then Exit Sub
            If dSetConfig.Tables(0).Rows.Count <= 0 Then Exit Sub
            If dSetConfig.Tables(0).Rows(0)(0) IsNot Nothing Then xOrigem = Convert.ToInt32(dSetConfig.Tables(0).Rows(0)(0))
            If dSetConfig.Tables(0).Rows(0)(1) IsNot Nothing Then yOrigem = Convert.ToInt32(dSetConfig.Tables(0).Rows(0)(1))
            If dSetConfig.Tables(0).Rows(0)(2) IsNot Nothing Then wSize = Convert.ToInt32(dSetConfig.Tables(0).Rows(0)(2))
            If dSetConfig.Tables(0).Rows(0)(3) IsNot Nothing Then hSize = Convert.ToInt32(dSetConfig.Tables(0).Rows(0)(3))
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the tables with a single string table holding one empty row, so the save can write
    ''' to Rows(0) directly.
    ''' </summary>
    Private Sub Criar_dSetConfig_SemUso()
        If dSetConfig.Tables.Count > 0 Then dSetConfig.Tables.Clear()
        'Cria Datatable para abrigar xml ereciboConfig
        Dim dTableConfig As DataTable = New DataTable("tableConfig")
        With dTableConfig
            Dim colXOrigem As DataColumn = .Columns.Add("xOrigem", Type.GetType("System.String"))
            Dim colYOrigem As DataColumn = .Columns.Add("yOrigem", Type.GetType("System.String"))
            Dim colWSize As DataColumn = .Columns.Add("wSize", Type.GetType("System.String"))
            Dim colHSize As DataColumn = .Columns.Add("hSize", Type.GetType("System.String"))
            '-----------------
            Dim RowXml As DataRow = .NewRow 'mantém as informações do xml
            .Rows.Add(RowXml)
        End With
        dSetConfig.Tables.Add(dTableConfig)
    End Sub

    Private Sub btnNovoCadMax_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles btnNovoCadMax.Click
        Limpar_NovoCadastro()
        ' The maroon panel marks new-client mode. It is set after the clear.
        pnlCadastro.BackColor = Color.Maroon
    End Sub

    ''' <summary>
    ''' Puts the form in new-client mode: every field is emptied and Delete is disabled because
    ''' nothing is stored yet.
    ''' </summary>
    Private Sub Limpar_NovoCadastro()
        'Limpa a cmbNome, os campos txt e PictureBox
        'usado para novo cadastro
        lblNovoCadastro.Visible = True 'Informa que o pnlCadastro está em modo de inclusão
        novoCadastro = True 'Faz distinto o uso do formulário pnlCadastro
        ' intIdCliente no longer refers to the client shown before.
        intIdCliente = -1
        ' The grid is unbound first. Clearing the rows of a data-bound DataGridView throws.
        dgvRecibo.DataSource = Nothing
        dgvRecibo.Columns.Clear()
        dgvRecibo.Rows.Clear()
        ' With SelectedIndex at -1 no client is selected, so the text below is shown as a prompt.
        cmbNome.SelectedIndex = -1 'desabilita a primeira linha (em branco) do cmbNome
        cmbNome.Text = "Selecionar..."
        txtDiaCadastro.Text = Format(Now, "dd/MM/yyyy")  'data cadastro
        txtNome.Text = ""
        txtTelefone.Text = ""
        txtEndereco.Text = "" 'endereco
        txtCidade.Text = ""
        ' cmbUF must hold at least one item, or this line throws.
        cmbUF.Text = cmbUF.Items(0).ToString
        txtCep.Text = ""
        txtEmail.Text = "" 'email
        txtComentario.Text = "" 'comentário
        txtAniversario.Text = ""
        txtDiaInicial.Text = ""
        txtDiaFinal.Text = ""

        rdCPF.Checked = True
        txtCpf.Mask = "000,000,000-00"
        txtCpf.Text = ""
        'tratamento da sub ApagarImagem() e strCaminhopicture, os quais retiram a foto do formulário e seu caminho
        ApagarImagem(Me.picFoto)
        strPathFoto = String.Empty
        btnNovoCadMax.Enabled = True
        ' Save stays off until something is typed.
        btnSalvarCadMax.Enabled = False
        btnExcluirCadMax.Enabled = False
        txtNome.Focus()
    End Sub

    Private Sub tstPesquisar_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tstPesquisar.Click
        frmPesquisar.Show()
    End Sub

    ''' <summary>
    ''' One handler serves both radio buttons and switches the document mask. CPF has 11 digits and
    ''' CNPJ has 14.
    ''' </summary>
    Private Sub rdCPF_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles rdCPF.Click, rdCnpj.Click
        Dim rdSender As RadioButton = CType(sender, RadioButton)
        If rdSender.Checked = False Then
            ' Clears every RadioButton in the same parent before checking the sender, so only one
            ' of them stays checked.
            For Each rd As Control In rdSender.Parent.Controls
                If TypeOf rd Is RadioButton Then
                    CType(rd, RadioButton).Checked = False
                End If
            Next
            rdSender.Checked = True
        End If
        ' Option Compare Text makes this comparison case-insensitive, so "rdCpf" matches the
        ' control named rdCPF.
        If rdSender.Name = "rdCpf" Then
            ' In a MaskedTextBox mask, ',' and '/' are culture separators, not literal characters.
            txtCpf.Mask = "000,000,000-00"
        ElseIf rdSender.Name = "rdCnpj" Then
            txtCpf.Mask = "00,000,000/0000-00"
        End If
    End Sub

End Class
