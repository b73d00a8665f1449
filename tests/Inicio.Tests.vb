''' <summary>
''' Tests the program's start and its main-window tools, each test on a new database made in the
''' constructor, with every window closed in Dispose. They cover the notice shown without a serial,
''' the password check and its reduced mode, the window's place kept across a restart, the search,
''' calendar and security forms, and two backups on the same day. SenhaTests covers jobs that end
''' the program: each runs through RodarSeparado in another process that makes its own database. The
''' test then checks the exit code and the files left in PastaSeparada.
''' </summary>
Public Class InicioTests
    Implements IDisposable

    Public Sub New()
        NovoBanco()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        FecharPrograma()
    End Sub

    <Fact>
    Public Sub Inicio_sem_serial_mostra_aviso_e_lista_vazia()
        Dim d As New Dialogos(New Action(Of Form)(Sub(f)
                                                      ' Without a serial the first modal at start is
                                                      ' frmShare, and its text carries the installation
                                                      ' number.
                                                      Assert.Equal("frmShare", f.Name)
                                                      Assert.Contains(eRecibo.Module1.strNumeroInstalacaoCADthor, CType(f, eRecibo.frmShare).lblTexto.Text)
                                                      f.Close()
                                                  End Sub))
        Dim frm = AbrirPrograma(d)
        Assert.Equal("v.4 1914", frm.lblVersao.Text)
        Assert.Equal("eRecibo - em Teste", frm.lblNomeEmpresa.Text)
        Assert.True(frm.pnlCadastro.Enabled)
        Assert.Equal(0, frm.cmbNome.Items.Count)
    End Sub

    ''' <summary>A stored password: a wrong one is refused and asked again, the right one opens the full window.</summary>
    <Fact>
    Public Sub Senha_errada_recusada_e_certa_abre()
        ' A stored password makes the start ask for it in frmSenhaCheck before the window is
        ' usable.
        eRecibo.Module1.CriarArquivoSenha5("abc123")
        Dim d As New Dialogos(New Action(Of Form)(Sub(f)
                                                      Dim s = CType(f, eRecibo.frmSenhaCheck)
                                                      ' A wrong password shows a MsgBox, answered by the
                                                      ' queued OK, and the form stays up for another try;
                                                      ' the right one is accepted in upper case too.
                                                      s.txtSenha.Text = "abc12"
                                                      s.btnOk.PerformClick()
                                                      Assert.True(s.Visible)
                                                      s.txtSenha.Text = "ABC123"
                                                      s.btnOk.PerformClick()
                                                  End Sub), DialogResult.OK)
        Dim frm = AbrirPrograma(d)
        Assert.Equal("Senha de acesso...: Senha não confere.", d.Mensagens(0))
        Assert.Equal(1, eRecibo.Module1.arrSenha(1))
        Assert.True(frm.pnlCadastro.Enabled)
        Assert.True(frm.mnuBancoX.Enabled)
    End Sub

    <Fact>
    Public Sub Senha_cancelada_abre_modo_reduzido()
        eRecibo.Module1.CriarArquivoSenha5("abc123")
        ' Cancel opens the window in a reduced mode: the register panel is disabled, and only the
        ' security and exit toolbar buttons and three menus are enabled.
        Dim frm = AbrirPrograma(New Dialogos(New Action(Of Form)(Sub(f) CType(f, eRecibo.frmSenhaCheck).btnCancelar.PerformClick())))
        Assert.False(frm.pnlCadastro.Enabled)
        Assert.Equal({"tstSeguranca", "tstSair"}, frm.tstMain.Items.Cast(Of ToolStripItem).Where(Function(i) i.Enabled AndAlso TypeOf i Is ToolStripButton).Select(Function(i) i.Name))
        Assert.Equal({"mnuUtilitarios", "mnuCadastrarX", "mnuAjudaX"}, frm.mainMenuX.Items.Cast(Of ToolStripItem).Where(Function(i) i.Enabled).Select(Function(i) i.Name))
        Assert.True(frm.mnuSenhaX.Enabled)
        Assert.False(frm.mnuCadEmpresaX.Enabled)
    End Sub

    <Fact>
    Public Sub Lugar_e_tamanho_da_janela_voltam_no_reinicio()
        Dim frm = AbrirPrograma(New Dialogos())
        ' Place and size are set directly, with no resize end raised, and must still come back
        ' after a restart.
        frm.Location = New Point(40, 30)
        frm.Size = New Size(900, 650)
        FecharPrograma()
        frm = AbrirPrograma(New Dialogos())
        Assert.Equal(New Point(40, 30), frm.Location)
        Assert.Equal(New Size(900, 650), frm.Size)
    End Sub

    <Fact>
    Public Sub Pesquisar_calendario_e_seguranca_abrem()
        ' Rows are inserted before the program opens; the search lists a client ('T') and a
        ' supplier ('F') alike.
        Consultar("INSERT INTO Cliente (NomeCliente, CliFor) VALUES ('Ana', 'T')")
        Consultar("INSERT INTO Cliente (NomeCliente, CliFor) VALUES ('Bruno', 'F')")
        Dim frm = AbrirPrograma(New Dialogos())
        frm.tstPesquisar.PerformClick()
        ' DoEvents lets the search form finish loading its grid before the rows are counted.
        Application.DoEvents()
        Assert.Equal(2, eRecibo.My.MyProject.Forms.frmPesquisar.dgvPesquisar.Rows.Count)

        frm.mnuCalendarioX.PerformClick()
        Assert.True(eRecibo.Module1.frmCalend.Visible)
        ' Closing the calendar hides it, and the menu must show the same shared form again.
        eRecibo.Module1.frmCalend.Close()
        Assert.False(eRecibo.Module1.frmCalend.Visible)
        frm.mnuCalendarioX.PerformClick()
        Assert.True(eRecibo.Module1.frmCalend.Visible)

        frm.tstSeguranca.PerformClick()
        Assert.Contains("Restaurar", eRecibo.My.MyProject.Forms.frmSegurança.lblTexto.Text)
    End Sub

    <Fact>
    Public Sub Backup_grava_copia_do_dia_e_numera_a_segunda()
        Dim pastaBackup = Path.Combine(Pasta, "Backup")
        ' No Backup folder beforehand, so the first copy takes the plain dated name and the second
        ' gets the (2) suffix.
        If Directory.Exists(pastaBackup) Then Directory.Delete(pastaBackup, True)
        Dim frm = AbrirPrograma(New Dialogos())
        Dim nome = "erecibo_" & Format(Now, "yyyy_MM_dd")
        ' Four OKs cover the boxes of both backups; each backup gives one success message.
        Using d As New Dialogos(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
            frm.tstBackup.PerformClick()
            frm.mnuCopiarDadosX.PerformClick()
            Assert.Equal(2, d.Mensagens.Where(Function(m) m.Contains("backup do banco de dados efetuado com sucesso")).Count())
        End Using
        Assert.True(File.Exists(Path.Combine(pastaBackup, nome & ".fdb")))
        Assert.True(File.Exists(Path.Combine(pastaBackup, nome & "(2).fdb")))
    End Sub

End Class

Public Class SenhaTests

    ''' <summary>Runs in its own process (Separado): the program ends once the password is stored.</summary>
    Public Sub GravarSenha()
        NovoBanco()
        Dim frm = AbrirPrograma(New Dialogos())
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        CType(f, eRecibo.frmSenhaMaster).txtSenha.Text = "abc123"
                                                        CType(f, eRecibo.frmSenhaMaster).btnSalvarInicial.PerformClick()
                                                    End Sub), DialogResult.OK)
            frm.mnuSenhaX.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Senha_gravada_encerra_o_programa()
        ' Exit code 0 from the other process, and there the first line of autor.dll equals
        ' CodificarStringHex of the password.
        Assert.Equal(0, RodarSeparado("SenhaTests.GravarSenha"))
        Assert.Equal(eRecibo.Module1.CodificarStringHex("abc123"), File.ReadAllLines(Path.Combine(PastaSeparada, "autor.dll"))(0))
    End Sub

    ''' <summary>Runs in its own process: a backup holding one client is restored over a new, empty database.</summary>
    Public Sub Restaurar()
        NovoBanco()
        Consultar("INSERT INTO Cliente (NomeCliente, CliFor) VALUES ('Ana', 'T')")
        ' Pooled attachments are let go before the database file is copied as the backup.
        FirebirdSql.Data.FirebirdClient.FbConnection.ClearAllPools()
        Directory.CreateDirectory(Path.Combine(Pasta, "Backup"))
        File.Copy(Path.Combine(Pasta, "erecibo.fdb"), Path.Combine(Pasta, "Backup", "copia.fdb"), True)
        ' A second NovoBanco leaves the live database empty, so the client can only come back
        ' through the restore.
        NovoBanco()
        Dim frm = AbrirPrograma(New Dialogos())
        ' OK, then the backup's path in the file dialog, then OK to the last box.
        Using d As New Dialogos(DialogResult.OK, EscolherArquivo(Path.Combine(Pasta, "Backup", "copia.fdb")), DialogResult.OK)
            frm.mnuRestaurarDadosX.PerformClick()
        End Using
    End Sub

    <Fact>
    Public Sub Restaurar_copia_o_backup_e_encerra()
        Assert.Equal(0, RodarSeparado("SenhaTests.Restaurar"))
        Assert.Equal("Ana", Consultar("SELECT NomeCliente FROM Cliente", PastaSeparada))
    End Sub

End Class
