Imports System.IO
Imports Server_Manager_Updater

''' <summary>
''' Runs the full install on a fresh sample tree against the local update server, then checks the
''' files, version markers and log it leaves. The first test installs the preselected components and
''' watches the status labels for changes made from another thread. The theory installs one
''' component whose download fails, once aborting at the error question and once going on to the
''' end.
''' </summary>
<Collection("Updater")>
Public Class InstallierenTests

    <Fact>
    Sub InstalliertDieAngehaktenKomponentenMitLog()
        Dim baum = Installation.Neu()
        Dim fremdeAnzeigen As New List(Of String)
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            Dim ui = Threading.Thread.CurrentThread
            For Each anzeige As Control In {form.Status, form.fortschritt, form.Updatesanzeige}
                ' Records text set on these labels from any thread other than the test thread; the
                ' list must stay empty at the end.
                AddHandler anzeige.TextChanged, Sub() If Threading.Thread.CurrentThread IsNot ui Then fremdeAnzeigen.Add(anzeige.Text)
            Next
            Fragen.Ausloesen(form.FlatButton1, "OnClick")
            ' Pumps messages until the window disposes itself after finishing; Fragen answers the
            ' final question with No.
            Fragen.Warten(Function() form.IsDisposed)
            Assert.Equal({"Installiert"}, fragen.Titel)
            Assert.Equal("2 von 2", form.Updatesanzeige.Text)
            Assert.Equal(100, form.FlatProgressBar1.Value)
        End Using
        Assert.Empty(fremdeAnzeigen)
        Assert.True(File.Exists(baum & "/Webinterface/index.html"))
        Assert.True(File.Exists(baum & "/Datenbank/schema.txt"))
        Assert.Equal("3", File.ReadAllText(baum & "/Versionen/Webinterface.SMKomponentenVersion").Trim())
        Assert.Equal("6", File.ReadAllText(baum & "/Versionen/Datenbank.SMKomponentenVersion").Trim())
        Dim log = File.ReadAllText(Directory.GetFiles(baum & "/Updates", "Update-Log-*.log").Single())
        For Each zeile In {"Komponenten zu Installieren: 2", "Komponente zu Installieren: Webinterface", "Komponente zu Installieren: Datenbank", "Installieren abgeschlossen"}
            Assert.Contains(zeile, log)
        Next
        ' Splitting on the marker gives one more piece than there are occurrences, so length minus
        ' one counts them: two components give two version writes.
        Assert.Equal(2, log.Split({"Version setzen erffolgreich"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Theory>
    <InlineData(True, "Fehler beim Updaten")>
    <InlineData(False, "Fehler beim Updaten|Installiert")>
    Sub FehlendesPaketFragtNachUndWirdNichtEingetragen(abbrechen As Boolean, fragenBisZumEnde As String)
        Dim baum = Installation.Neu()
        ' Yes goes only to the caption "Fehler beim Updaten", and only when abbrechen is set;
        ' every other question gets No.
        Using fragen As New Fragen(DialogResult.No, jaBei:=If(abbrechen, "Fehler beim Updaten", Nothing)), form As New start()
            form.Show()
            Dim titelBeimEnde As String() = Nothing
            ' Takes the captions as they are when the window is disposed, so questions asked later
            ' are not in titelBeimEnde.
            AddHandler form.Disposed, Sub() titelBeimEnde = fragen.Titel.ToArray()
            form.CheckedListBox1.SetItemChecked(0, False)
            form.CheckedListBox1.SetItemChecked(1, False)
            ' Only the third entry is checked; the log assertions below show that its download
            ' fails.
            form.CheckedListBox1.SetItemChecked(2, True)
            Fragen.Ausloesen(form.FlatButton1, "OnClick")
            Fragen.Warten(Function() fragen.Titel.Contains("Installiert")) 'im Test endet keine Nachrichtenschleife mit Application.Exit: den Klick zu Ende laufen lassen
            ' When aborting, the window is gone after the error question; otherwise the install
            ' goes on to its closing question.
            Assert.Equal(fragenBisZumEnde.Split("|"c), titelBeimEnde)
            Assert.Empty(fragen.AusFremdemThread)
        End Using
        Assert.False(File.Exists(baum & "/Versionen/Sprachpaket.SMKomponentenVersion"))
        Dim log = File.ReadAllText(Directory.GetFiles(baum & "/Updates", "Update-Log-*.log").Single())
        Assert.Contains("Download fehlgeschlagen", log)
        Assert.DoesNotContain("Download erffolgreich", log)
    End Sub

End Class
