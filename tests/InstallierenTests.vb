Imports System.IO
Imports Server_Manager_Updater

<Collection("Updater")>
Public Class InstallierenTests

    <Fact>
    Sub InstalliertDieAngehaktenKomponentenMitLog()
        Dim baum = Installation.Neu()
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            Fragen.Ausloesen(form.FlatButton1, "OnClick")
            Fragen.Warten(Function() fragen.Titel.Contains("Setup abbrechen"))
            Assert.Equal({"Installiert", "Setup abbrechen"}, fragen.Titel)
            Assert.Equal("2 von 2", form.Updatesanzeige.Text)
            Assert.Equal(100, form.FlatProgressBar1.Value)
        End Using
        Assert.True(File.Exists(baum & "/Webinterface/index.html"))
        Assert.True(File.Exists(baum & "/Datenbank/schema.txt"))
        Assert.Equal("3", File.ReadAllText(baum & "/Versionen/Webinterface.SMKomponentenVersion").Trim())
        Assert.Equal("6", File.ReadAllText(baum & "/Versionen/Datenbank.SMKomponentenVersion").Trim())
        Dim log = File.ReadAllText(Directory.GetFiles(baum & "/Updates", "Update-Log-*.log").Single())
        For Each zeile In {"Komponenten zu Installieren: 2", "Komponente zu Installieren: Webinterface", "Komponente zu Installieren: Datenbank", "Installieren abgeschlossen"}
            Assert.Contains(zeile, log)
        Next
        Assert.Equal(2, log.Split({"Version setzen erffolgreich"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Sub FehlendesPaketFragtNachUndJaFuehrtZumAbbrechen()
        Dim baum = Installation.Neu()
        Using fragen As New Fragen(DialogResult.No, jaBei:="Fehler beim Updaten"), form As New start()
            form.Show()
            form.CheckedListBox1.SetItemChecked(0, False)
            form.CheckedListBox1.SetItemChecked(1, False)
            form.CheckedListBox1.SetItemChecked(2, True)
            Fragen.Ausloesen(form.FlatButton1, "OnClick")
            Fragen.Warten(Function() fragen.Titel.Contains("Installiert"))
            Assert.Equal({"Fehler beim Updaten", "Setup abbrechen", "Installiert"}, fragen.Titel.Take(3))
        End Using
        Assert.Contains("entpacken fehlgeschlagen", File.ReadAllText(Directory.GetFiles(baum & "/Updates", "Update-Log-*.log").Single()))
    End Sub

End Class
