Imports System.IO
Imports Server_Manager_Updater

''' <summary>
''' Covers what the start window does when shown: it compares local component versions with the
''' update server, lists the newer ones with their changelog, downloads banners, and closes itself
''' when there is nothing to do or the check cannot run. Each test starts from a fresh sample tree.
''' The theory changes shared settings in some cases and restores them in Finally, because every
''' test in the collection reads the same settings object.
''' </summary>
<Collection("Updater")>
Public Class UpdatepruefungTests

    <Fact>
    Sub ListetNeuereKomponentenMitAenderungen()
        Installation.Neu()
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            ' Items read as "name~version". All three newer versions are listed, but only the
            ' first two start checked, and the label counts two updates.
            Assert.Equal({"Webinterface~3", "Datenbank~6", "Sprachpaket~2"}, form.CheckedListBox1.Items.Cast(Of String))
            Assert.Equal({"Webinterface~3", "Datenbank~6"}, form.CheckedListBox1.CheckedItems.Cast(Of String))
            Assert.Equal("2 Komponenten Updates", form.version.Text)
            Assert.StartsWith("- Neue Übersichtsseite der Server", form.changelog.Text)
            ' An empty caption list means the check finished without asking anything.
            Assert.Empty(fragen.Titel)
        End Using
    End Sub

    <Theory>
    <InlineData("aktuell", "")>
    <InlineData("ohne AppVersion", "")>
    <InlineData("ohne Internet", "")>
    <InlineData("ohne Updateserver", "Fehler beim Starten")>
    Sub EndetOhneUpdate(fall As String, erwarteteFragen As String)
        Dim baum = Installation.Neu()
        ' Saved so that Finally can put it back. A changed server address would otherwise carry
        ' over into later tests.
        Dim bisherigerServer = Server_Manager_Updater.My.MySettings.Default("UpdateServer")
        Select Case fall
            Case "aktuell"
                File.WriteAllText(baum & "/Versionen/Webinterface.SMKomponentenVersion", "3")
                File.WriteAllText(baum & "/Versionen/Datenbank.SMKomponentenVersion", "6")
            Case "ohne AppVersion"
                File.Delete(baum & "/Versionen/AppVersion")
            Case "ohne Internet"
                Server_Manager_Updater.My.MySettings.Default("InternetHost") = "unerreichbar.invalid"
            Case "ohne Updateserver" 'nach einem früheren Start, die Banner sind schon da
                My.Computer.FileSystem.CopyDirectory(UpdateServer.Projekt & "/stubs/server/Banner", baum & "/Update_Programm/Banner")
                ' Nothing is expected to listen on port 1 of the loopback address. The connection
                ' fails, so this is the only case that reaches a question, "Fehler beim Starten".
                Server_Manager_Updater.My.MySettings.Default("UpdateServer") = "http://127.0.0.1:1/"
        End Select
        Try
            Using fragen As New Fragen(DialogResult.No), form As New start()
                form.Show()
                Fragen.Warten(Function() form.IsDisposed)
                Assert.True(form.IsDisposed)
                ' The captions are joined with "|", so an empty expectation means no question was
                ' asked at all.
                Assert.Equal(erwarteteFragen, String.Join("|", fragen.Titel))
            End Using
        Finally
            Server_Manager_Updater.My.MySettings.Default("UpdateServer") = bisherigerServer
            ' The host is always reset to the loopback value that UpdateServer sets, whichever
            ' case ran.
            Server_Manager_Updater.My.MySettings.Default("InternetHost") = "127.0.0.1"
        End Try
    End Sub

    <Fact>
    Sub LaedtUndZeigtBanner()
        Dim baum = Installation.Neu()
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            ' The banners exist only after the window has downloaded them, since the sample tree
            ' is fresh.
            Assert.True(File.Exists(baum & "/Update_Programm/Banner/Banner1.png"))
            Assert.True(File.Exists(baum & "/Update_Programm/Banner/Banner2.png"))
            Assert.Equal(New Size(1051, 412), form.PictureBox2.Image.Size)
        End Using
    End Sub

    <Fact>
    Sub KnopfZeigtUndVerbirgtDieListe()
        Installation.Neu()
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            ' Each click toggles the list's visibility and switches the button caption between its
            ' two texts.
            Fragen.Ausloesen(form.FlatButton2, "OnClick")
            Assert.True(form.CheckedListBox1.Visible)
            Assert.Equal(">Updates ausblenden<", form.FlatButton2.Text)
            Fragen.Ausloesen(form.FlatButton2, "OnClick")
            Assert.False(form.CheckedListBox1.Visible)
            Assert.Equal(">Verfügbare Updates anzeigen<", form.FlatButton2.Text)
        End Using
    End Sub

End Class
