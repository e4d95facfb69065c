Imports Xunit

''' <summary>
''' rechparam: first word of the entry string, and the /I and /C switches that follow it.
''' </summary>
Public Class MobjetTests

    <Fact>
    Public Sub Rechparam_PremierMotEtParametres()
        Dim ancienIni As String = Teleservices.structures_publiques_generales.Filenameini
        Try
            Assert.Equal("", Mobjet.rechparam(""))
            Assert.Equal("prog", Mobjet.rechparam("prog"))

            Mobjet.modecopie = False
            Assert.Equal("prog", Mobjet.rechparam("prog /C"))
            Assert.True(Mobjet.modecopie)

            ' /I names the ini file, whatever the case of the switch.
            Assert.Equal("prog", Mobjet.rechparam("prog /iconfig.ini"))
            Assert.Equal("config.ini", Teleservices.structures_publiques_generales.Filenameini)
        Finally
            Teleservices.structures_publiques_generales.Filenameini = ancienIni
        End Try
    End Sub
End Class
