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
