<Collection("Programa")>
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
        Using d As New Dialogos(New Action(Of Form)(Sub(f)
                                                        Assert.Equal("frmShare", f.Name)
                                                        f.Close()
                                                    End Sub))
            Dim frm = AbrirPrograma(d)
            Assert.Equal("v.4 1914", frm.lblVersao.Text)
            Assert.True(frm.pnlCadastro.Enabled)
            Assert.Equal(0, frm.cmbNome.Items.Count)
        End Using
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
        Assert.Equal(0, RodarSeparado("SenhaTests.GravarSenha"))
        Assert.Equal(eRecibo.Module1.CodificarStringHex("abc123"), File.ReadAllLines(Path.Combine(PastaSeparada, "autor.dll"))(0))
    End Sub

End Class
