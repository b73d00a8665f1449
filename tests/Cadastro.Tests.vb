Imports System.Reflection
Imports FirebirdSql.Data.FirebirdClient

''' <summary>Register of clients and suppliers on the main window, and the Empresa/usuário form.</summary>
<Collection("Programa")>
Public Class CadastroTests
    Implements IDisposable

    ''' <summary>
    ''' Embedded Firebird 3 spins forever in its monitoring file when the database's last detach races another
    ''' detach or attach, and FirebirdClient detaches pooled connections on other threads (ClearAllPools, as
    ''' NovoBanco does, clears all pools at once). So the pools a class run before left (the program's and
    ''' Consultar's) are let go one at a time, and this connection stays open through the test so that no
    ''' pooled detach is the last one; it is closed alone once the pools are empty.
    ''' </summary>
    Private Shared ReadOnly banco As String = "User=SYSDBA;Password=masterkey;ServerType=1;Database=" & Path.Combine(Pasta, "erecibo.fdb")
    ''' <summary>
    ''' Opened only in the constructor, after NovoBanco has recreated erecibo.fdb, and closed last
    ''' in Dispose; opening it earlier would attach to the file that NovoBanco deletes.
    ''' </summary>
    Private ReadOnly aberta As New FbConnection(banco & ";Pooling=false")

    Public Sub New()
        ' The program's shared connection has a string only once some earlier class opened the
        ' program; with none set there is no program pool to let go, so the call is skipped.
        If eRecibo.Module1.conexaoFB.ConnectionString <> "" Then FbConnection.ClearPool(eRecibo.Module1.conexaoFB)
        ' A new, never-opened connection with the same pooled string names the pool to clear; it
        ' comes after the program's pool, so the two pools detach one after the other.
        FbConnection.ClearPool(New FbConnection(banco))
        ' NovoBanco runs only after both pools are cleared, so its own ClearAllPools finds nothing
        ' left to detach at once.
        NovoBanco()
        ' Attached to the new file before any test step, it keeps one attachment alive while the
        ' program and Consultar attach and detach.
        aberta.Open()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Order matters: the program's windows go first, then every pool is cleared while aberta
        ' still holds the database, and aberta is closed last and alone, so a pooled detach is
        ' never the final one.
        FecharPrograma()
        FbConnection.ClearAllPools()
        aberta.Close()
    End Sub

    ''' <summary>
    ''' A PNG of the given width, to pick as a photo or logo. Not in Pasta, where the file dialog opens: with
    ''' images there, Mono's dialog makes thumbnails in a thread that deadlocks with a quick Save.
    ''' </summary>
    Private Shared Function Imagem(nome As String, largura As Integer) As String
        ' CreateDirectory returns the folder whether or not it exists, and a file of the same name
        ' is overwritten, so tests may reuse foto1.png or logo.png.
        Dim caminho = Path.Combine(Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "erecibo-imagens")).FullName, nome)
        ' Only the width varies, since the height is always 10: tests recognise a stored image by
        ' it, 7 for a photo and 11 for a logo.
        Using b As New Bitmap(largura, 10)
            b.Save(caminho, Imaging.ImageFormat.Png)
        End Using
        Return caminho
    End Function

    ''' <summary>Answers SelecionarImagem: OK to its question, then the file typed in Mono's file dialog.</summary>
    Private Shared Function Escolher(caminho As String) As Object()
        ' Dialogos answers in order, so OK must come before the file action: the question box
        ' shows first, then the file dialog.
        Return {DialogResult.OK, EscolherArquivo(caminho)}
    End Function

    ''' <summary>Novo, then a name, as a user starts a record.</summary>
    Private Shared Sub Novo(frm As eRecibo.frmMainCad, nome As String)
        ' Novo comes first, so the name is typed into a new record rather than over the one shown.
        frm.btnNovoCadMax.PerformClick()
        frm.txtNome.Text = nome
    End Sub

    Private Shared Sub Foto(frm As eRecibo.frmMainCad, caminho As String)
        ' The answerer exists only for this click: the question and the file dialog are shown
        ' modally inside PerformClick, where their message loop lets its timer tick, and leaving
        ' Using stops the timer.
        Using d As New Dialogos(Escolher(caminho))
            frm.btnSelFoto.PerformClick()
        End Using
    End Sub

    Private Shared Function Nomes(frm As eRecibo.frmMainCad) As String()
        ' Item texts in list order, so tests can assert both the contents and the order of the
        ' combo.
        Return frm.cmbNome.Items.Cast(Of Object).Select(Function(o) o.ToString).ToArray()
    End Function

    <Fact>
    Public Sub Cliente_novo_volta_completo_ao_ser_escolhido()
        ' An answerer with no answers: any modal the start opens gets OK if it is a MsgBox and is
        ' closed otherwise.
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Maria Silva")
        frm.txtEndereco.Text = "Rua A, 10"
        frm.txtCidade.Text = "Recife"
        frm.cmbUF.Text = "PE"
        ' Raw digits as a user types them; the masks add the punctuation checked below.
        frm.txtCep.Text = "50000123"
        frm.txtTelefone.Text = "81 3333-4444"
        frm.txtAniversario.Text = "10051980"
        frm.txtEmail.Text = "maria@ex.com"
        frm.txtComentario.Text = "boa cliente"
        frm.txtCpf.Text = "52998224725"
        Foto(frm, Imagem("foto1.png", 7))
        frm.btnSalvarCadMax.PerformClick()
        ' A second record saved after the first shows the list is sorted by name: Ana comes before
        ' the record saved earlier.
        Novo(frm, "Ana")
        frm.btnSalvarCadMax.PerformClick()
        Assert.Equal({"Ana", "Maria Silva"}, Nomes(frm))

        frm.cmbNome.SelectedIndex = 0
        ' Ana was saved without a photo, so loading her must clear the picture box rather than
        ' keep the image of the record shown before.
        Assert.Null(frm.picFoto.Image)
        frm.cmbNome.SelectedIndex = 1
        ' Each field comes back through its mask: 50000123 reads 50000-123, 10051980 reads
        ' 10/05/1980, and 52998224725 reads 529.982.247-25.
        Assert.Equal({"Maria Silva", "Rua A, 10", "Recife", "PE", "50000-123", "81 3333-4444", "10/05/1980", "maria@ex.com", "boa cliente", "529.982.247-25"},
                     {frm.txtNome.Text, frm.txtEndereco.Text, frm.txtCidade.Text, frm.cmbUF.Text, frm.txtCep.Text, frm.txtTelefone.Text,
                      frm.txtAniversario.Text, frm.txtEmail.Text, frm.txtComentario.Text, frm.txtCpf.Text})
        Assert.Equal(7, frm.picFoto.Image.Width)
        ' Filling the fields from the database does not count as an edit, so Save stays disabled.
        Assert.False(frm.btnSalvarCadMax.Enabled)
    End Sub

    <Fact>
    Public Sub Cliente_alterado_continua_alterado_apos_reiniciar()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "João")
        frm.txtCidade.Text = "Olinda"
        Foto(frm, Imagem("foto1.png", 7))
        frm.btnSalvarCadMax.PerformClick()
        frm.txtCidade.Text = "Natal"
        ' The second Save on the same record updates its row; the count below shows that no new
        ' row was added.
        frm.btnSalvarCadMax.PerformClick()
        ' FecharPrograma drops the default instance, so the next AbrirPrograma builds a new window
        ' that reads everything back from the database.
        FecharPrograma()

        frm = AbrirPrograma(New Dialogos())
        frm.cmbNome.SelectedIndex = 0
        Assert.Equal("Natal", frm.txtCidade.Text)
        ' No new photo picked: the update keeps the stored one.
        Assert.Equal(7, frm.picFoto.Image.Width)
        Assert.Equal(1, Consultar("SELECT COUNT(*) FROM Cliente"))
    End Sub

    <Fact>
    Public Sub Fornecedor_aparece_so_em_Fornecedores()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Carlos")
        frm.btnSalvarCadMax.PerformClick()
        ' The radio buttons filter the list by kind, so the client saved just before is not listed
        ' among suppliers.
        frm.rdFornecedor.PerformClick()
        Assert.Empty(Nomes(frm))
        ' Saved while Fornecedores is selected, the record is stored with CliFor 'F', as the query
        ' below checks.
        Novo(frm, "Distribuidora X")
        frm.btnSalvarCadMax.PerformClick()
        Assert.Equal({"Distribuidora X"}, Nomes(frm))
        frm.rdCliente.PerformClick()
        Assert.Equal({"Carlos"}, Nomes(frm))
        Assert.Equal("F", Consultar("SELECT CliFor FROM Cliente WHERE NomeCliente='Distribuidora X'"))
        ' Birthday and CPF left empty: no date is stored.
        Assert.Equal(DBNull.Value, Consultar("SELECT NascimentoCliente FROM Cliente WHERE NomeCliente='Distribuidora X'"))
    End Sub

    <Fact>
    Public Sub Excluir_pergunta_e_remove_o_cliente()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Pedro")
        frm.btnSalvarCadMax.PerformClick()
        ' No to the confirmation leaves the row in place; the message is checked by its title and
        ' the start of its text.
        Using d As New Dialogos(DialogResult.No)
            frm.btnExcluirCadMax.PerformClick()
            Assert.StartsWith("EXCLUIR Cadastro...: Confirmar EXCLUSÃO", d.Texto)
        End Using
        Assert.Equal(1, Consultar("SELECT COUNT(*) FROM Cliente"))
        Using d As New Dialogos(DialogResult.Yes)
            ' Yes deletes the row, empties the form and disables Excluir, since no record is
            ' selected any more.
            frm.btnExcluirCadMax.PerformClick()
        End Using
        Assert.Empty(Nomes(frm))
        Assert.Equal(0, Consultar("SELECT COUNT(*) FROM Cliente"))
        Assert.Equal("", frm.txtNome.Text)
        Assert.False(frm.btnExcluirCadMax.Enabled)
    End Sub

    <Fact>
    Public Sub Nome_vazio_cpf_invalido_ou_aniversario_errado_nada_salvam()
        Dim frm = AbrirPrograma(New Dialogos())
        ' Novo without a name, but with a city typed so that Save is enabled.
        frm.btnNovoCadMax.PerformClick()
        frm.txtCidade.Text = "Recife"
        ' One answerer for all five attempts: each refused save shows exactly one MsgBox, which
        ' gets OK, and Mensagens keeps them in order.
        Using d As New Dialogos()
            frm.btnSalvarCadMax.PerformClick()
            frm.txtNome.Text = "Rita"
            ' An 11-digit CPF the program rejects, then one that is too short; both give the same
            ' message.
            frm.txtCpf.Text = "12345678900"
            frm.btnSalvarCadMax.PerformClick()
            frm.txtCpf.Text = "1"
            frm.btnSalvarCadMax.PerformClick()
            frm.txtCpf.Text = ""
            ' Tomorrow's date, so the check against today does not depend on the day the test
            ' runs.
            frm.txtAniversario.Text = Format(Now.AddDays(1), "ddMMyyyy")
            frm.btnSalvarCadMax.PerformClick()
            ' 31 February: eight digits that the mask accepts but that are no real date.
            frm.txtAniversario.Text = "31021980"
            frm.btnSalvarCadMax.PerformClick()
            Assert.Equal({"Corrigir nome...: Preencher nome.", "CPF incorreto...: CPF inválido.", "CPF incorreto...: CPF inválido.",
                          "Data incorreta...: Data  maior que hoje.", "Corrigir data...: Data não está no formato válido."}, d.Mensagens)
        End Using
        Assert.Equal(0, Consultar("SELECT COUNT(*) FROM Cliente"))
    End Sub

    <Fact>
    Public Sub Cnpj_nao_passa_pela_conta_do_cpf_e_Novo_volta_ao_cpf()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Empresa Y")
        ' With CNPJ selected, 14 digits are formatted as a CNPJ and the CPF check is not applied,
        ' so the save succeeds.
        frm.rdCnpj.PerformClick()
        frm.txtCpf.Text = "12345678000195"
        frm.btnSalvarCadMax.PerformClick()
        Assert.Equal("12.345.678/0001-95", Consultar("SELECT Cpf FROM Cliente"))
        ' The choice survives the save; only Novo sets it back to CPF, as the next save shows.
        Assert.True(frm.rdCnpj.Checked)
        Using d As New Dialogos()
            Novo(frm, "Ana")
            frm.txtCpf.Text = "52998224725"
            frm.btnSalvarCadMax.PerformClick()
            ' No message: the 11 digits were checked and formatted as a CPF, not refused as a
            ' CNPJ.
            Assert.Equal("", d.Texto)
        End Using
        Assert.Equal("529.982.247-25", Consultar("SELECT Cpf FROM Cliente WHERE NomeCliente='Ana'"))
    End Sub

    <Fact>
    Public Sub Apagar_a_foto_tira_a_imagem_e_a_foto_gravada()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Bia")
        Foto(frm, Imagem("foto1.png", 7))
        frm.btnSalvarCadMax.PerformClick()
        Using d As New Dialogos(DialogResult.Cancel)
            ' Cancel to SelecionarImagem's question removes the photo instead of picking one; it
            ' is the only answer given.
            frm.btnSelFoto.PerformClick()
        End Using
        Assert.Null(frm.picFoto.Image)
        ' Removing the photo is an edit, so Save is enabled and the next save stores NULL.
        Assert.True(frm.btnSalvarCadMax.Enabled)
        frm.btnSalvarCadMax.PerformClick()
        Assert.Equal(DBNull.Value, Consultar("SELECT Foto FROM Cliente"))
    End Sub

    <Fact>
    Public Sub Preencher_do_banco_nao_liga_Salvar_mas_escolher_UF_liga()
        Dim frm = AbrirPrograma(New Dialogos())
        Novo(frm, "Lia")
        frm.txtCep.Text = "50000123"
        frm.txtAniversario.Text = "01021990"
        frm.txtCpf.Text = "52998224725"
        frm.btnSalvarCadMax.PerformClick()
        frm.btnNovoCadMax.PerformClick()
        Assert.False(frm.btnSalvarCadMax.Enabled)
        ' Loading the saved record, including its masked CEP, date and CPF, must not look like
        ' typing.
        frm.cmbNome.SelectedIndex = 0
        Assert.False(frm.btnSalvarCadMax.Enabled)
        ' Switching to suppliers and back refills the list without enabling Save.
        frm.rdFornecedor.PerformClick()
        Assert.False(frm.btnSalvarCadMax.Enabled)
        frm.rdCliente.PerformClick()
        frm.cmbNome.SelectedIndex = 0
        ' Picking a UF from the list is a user edit and enables Save.
        frm.cmbUF.SelectedIndex = 5
        Assert.True(frm.btnSalvarCadMax.Enabled)
    End Sub

    <Fact>
    Public Sub Enter_percorre_os_campos_e_Salvar_fica_cinza_ate_digitar()
        Dim frm = AbrirPrograma(New Dialogos())
        Assert.False(frm.btnSalvarCadMax.Enabled)
        ' Mono's SendKeys does not reach the control: Enter is raised on the focused field as its key press does,
        ' PreviewKeyDown and then KeyDown.
        Dim previa = GetType(Control).GetMethod("OnPreviewKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim tecla = GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Start at the name list; each Enter must move focus to the next field in this order, and
        ' from the CPF back to the name.
        Dim atual As Control = frm.cmbNome
        atual.Focus()
        For Each proximo As Control In {frm.txtNome, frm.txtTelefone, frm.txtEndereco, frm.txtCidade, frm.cmbUF, frm.txtCep,
                                        frm.txtEmail, frm.txtComentario, frm.txtAniversario, frm.txtCpf, frm.txtNome}
            previa.Invoke(atual, {New PreviewKeyDownEventArgs(Keys.Enter)})
            tecla.Invoke(atual, {New KeyEventArgs(Keys.Enter)})
            Assert.True(proximo.Focused, proximo.Name)
            atual = proximo
        Next
        ' Moving through the fields with Enter alone leaves Save disabled; typing in a field
        ' enables it.
        Assert.False(frm.btnSalvarCadMax.Enabled)
        frm.txtCidade.Text = "Recife"
        Assert.True(frm.btnSalvarCadMax.Enabled)
        ' After Novo has emptied it, a masked box reached with Enter takes the typed digits from its first position.
        Dim letra = GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' Each character goes through the masked box's OnKeyPress as a typed key would.
        Dim digitar = Sub(texto As String)
                          For Each c In texto
                              letra.Invoke(frm.txtCep, {New KeyPressEventArgs(c)})
                          Next
                      End Sub
        ' These first digits fill txtCep before Novo empties the form; the second entry must
        ' replace them from the start, giving 11020-000, not digits placed after the old ones.
        digitar("50000123")
        frm.btnNovoCadMax.PerformClick()
        frm.cmbUF.Focus()
        ' Only PreviewKeyDown is raised on cmbUF, the field just before txtCep in the Enter order.
        previa.Invoke(frm.cmbUF, {New PreviewKeyDownEventArgs(Keys.Enter)})
        digitar("11020000")
        Assert.Equal("11020-000", frm.txtCep.Text)
    End Sub

    ''' <summary>Fills and saves frmEmpresa through the menu; a logo path is picked with btnLogo first.</summary>
    Private Shared Sub Empresa(frm As eRecibo.frmMainCad, endereco As String, logo As String, Optional lido As List(Of String) = Nothing)
        Dim respostas As New List(Of Object) From {
            New Action(Of Form)(Sub(f)
                                    Dim emp = CType(f, eRecibo.frmEmpresa)
                                    ' lido is optional; when it is Nothing, the null-conditional
                                    ' call reads nothing.
                                    lido?.AddRange({emp.txtNome.Text, emp.txtEndereco.Text, emp.txtCnpj.Text, CStr(emp.picLogo.Image?.Width)})
                                    emp.txtNome.Text = "Zé Usuário"
                                    emp.txtEndereco.Text = endereco
                                    emp.txtTelefone.Text = "81 2222-1111"
                                    emp.txtCidade.Text = "Recife"
                                    emp.txtCnpj.Text = "12345678000195"
                                    ' btnLogo shows SelecionarImagem's question and the file
                                    ' dialog inside this action; the same answerer's timer keeps
                                    ' ticking in their nested message loops and gives them the two
                                    ' answers added below.
                                    If logo <> "" Then emp.btnLogo.PerformClick()
                                    emp.btnSalvar.PerformClick()
                                End Sub)}
        ' Added after the form's action because the form opens first; without a logo no extra
        ' answers are queued.
        If logo <> "" Then respostas.AddRange(Escolher(logo))
        Using d As New Dialogos(respostas.ToArray())
            frm.mnuCadEmpresaX.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Empresa_salva_e_logo_aparece_tambem_apos_reiniciar()
        Dim frm = AbrirPrograma(New Dialogos())
        Empresa(frm, "Av. B, 5", Imagem("logo.png", 11))
        ' The main window shows the new logo at once, and the saved values reach the program's
        ' shared strings, with the CNPJ formatted.
        Assert.Equal(11, frm.picLogo.Image.Width)
        Assert.Equal({"Av. B, 5", "81 2222-1111", "Recife", "12.345.678/0001-95"},
                     {eRecibo.Module1.strEndEmpresa, eRecibo.Module1.strTelEmpresa, eRecibo.Module1.strCidadeEmpresa, eRecibo.Module1.strCnpjEmpresa})
        ' The header keeps the test-mode title rather than the saved user name.
        Assert.Equal("eRecibo - em Teste", frm.lblNomeEmpresa.Text)
        FecharPrograma()

        frm = AbrirPrograma(New Dialogos())
        ' After a restart, the logo and the address come from the database row.
        Assert.Equal(11, frm.picLogo.Image.Width)
        Assert.Equal("Av. B, 5", eRecibo.Module1.strEndEmpresa)
    End Sub

    <Fact>
    Public Sub Empresa_mostra_o_gravado_e_atualiza_a_mesma_linha_mantendo_o_logo()
        Dim frm = AbrirPrograma(New Dialogos())
        Empresa(frm, "Rua 1", Imagem("logo.png", 11))
        Dim lido As New List(Of String)
        Empresa(frm, "Rua 2", "", lido)
        ' The second opening of frmEmpresa shows the stored row: the name, the first address, the
        ' formatted CNPJ and a logo 11 pixels wide.
        Assert.Equal({"Zé Usuário", "Rua 1", "12.345.678/0001-95", "11"}, lido)
        ' Saving again updates the single Empresa row instead of inserting one, and keeps the logo
        ' though none was picked.
        Assert.Equal(1, Consultar("SELECT COUNT(*) FROM Empresa"))
        Assert.Equal("Rua 2", Consultar("SELECT EnderecoEmpresa FROM Empresa"))
        Assert.Equal(11, frm.picLogo.Image.Width)
    End Sub

    <Fact>
    Public Sub Fim_de_redimensionar_guarda_lugar_e_tamanho()
        Dim frm = AbrirPrograma(New Dialogos())
        frm.Location = New Point(30, 40)
        frm.Size = New Size(1000, 750)
        ' Resize alone writes the old place; the end of a resize (raised as Mono does after a move) the new one.
        GetType(Form).GetMethod("OnResizeEnd", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {EventArgs.Empty})
        ' ereConfig.txt holds five lines: window state, X, Y, width and height.
        Assert.Equal({"Normal", "30", "40", "1000", "750"}, File.ReadAllLines(Path.Combine(Pasta, "ereConfig.txt")))
    End Sub

End Class
