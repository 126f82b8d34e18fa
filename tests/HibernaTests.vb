' Mono's WinForms crashes when two tests make forms at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AltAz2RaDecTests
    Const Grado As Double = Math.PI / 180.0

    Private Shared Function Convierte(AltGrados As Double, AzGrados As Double, LatGrados As Double, LST As Double) As Global.Hiberna.Hiberna.Coordenadas
        Using Form As New Global.Hiberna.Hiberna()
            Return Form.AltAz2RaDec(AltGrados * Grado, AzGrados * Grado, LatGrados * Grado, LST)
        End Using
    End Function

    <Fact>
    Sub HorizonteSurNorteYVueltaDeRa()
        ' The example in its comment: Alt 0, Az 180, Lat 40 gives Dec -50 and Ra = LST.
        Dim Sur = Convierte(0, 180, 40, 5.0)
        Assert.Equal(-50.0, Sur.Dec, 6)
        Assert.Equal(5.0, Sur.Ra, 6)

        ' Toward the north (Coseno > 0), east and west of it, seen from Lat 40: the hour angle is
        ' -10.98 h or +10.98 h, and Ra wraps into [0, 24) from above and from below.
        Dim Este = Convierte(0, 10, 40, 20.0)
        Assert.Equal(6.9773457, Este.Ra, 6)
        Assert.Equal(48.9735386, Este.Dec, 6)
        Assert.Equal(17.0226543, Convierte(0, 350, 40, 4.0).Ra, 6)
    End Sub
End Class

Public Class PosicionGuardadaTests
    Private ReadOnly Config As String = Path.Combine(Path.GetDirectoryName(GetType(Global.Hiberna.Hiberna).Assembly.Location), "Hiberna_conf.ini")

    Private Shared Function Abre() As Global.Hiberna.Hiberna
        Dim Form As New Global.Hiberna.Hiberna()
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    <Fact>
    Sub GuardarYLeerAlArrancar()
        File.Delete(Config)
        Using Form = Abre()
            Form.Hiberna_Despierta.SelectedTab = Form.TabPage2
            Application.DoEvents()
            Form.Alt.Value = -12.3456D
            Form.Az.Value = 271.5D
            Form.Guardar.PerformClick()
        End Using
        Try
            Using Form = Abre()
                Assert.Equal(-12.3456D, Form.Alt.Value)
                Assert.Equal(271.5D, Form.Az.Value)
            End Using
        Finally
            File.Delete(Config)
        End Try
    End Sub

    <Fact>
    Sub SinArchivoQuedanLosValoresDelDiseñador()
        File.Delete(Config)
        Using Form = Abre()
            Assert.Equal(-10D, Form.Alt.Value)
            Assert.Equal(180D, Form.Az.Value)
        End Using
    End Sub
End Class
