Imports System.Net
Imports Ionic.Zip
Imports System.IO

Public Class start


    ''' <summary>
    ''' Hashes the text's bytes in the system's default ANSI encoding and returns the 16-byte MD5
    ''' digest as hex pairs joined by hyphens, for example "0A-1B-…", which is 47 characters in all.
    ''' </summary>
    Function GetMD5FromString(ByVal sText As String) As String
        'Sub um ein String als MD5 zu berechnen
        Dim MD5 As New System.Security.Cryptography.MD5CryptoServiceProvider

        MD5.ComputeHash(System.Text.Encoding.Default.GetBytes(sText))

        Return BitConverter.ToString(MD5.Hash)

    End Function

    ''' <summary>
    ''' Returns True when a ping to the host in the InternetHost setting answers and False when it
    ''' does not; an exception from the ping is swallowed, and the function then ends without an
    ''' explicit Return.
    ''' </summary>
    Function Internet()
        Try
            If My.Computer.Network.Ping(My.Settings.InternetHost) Then
                Return True
            End If

            If Not (My.Computer.Network.Ping(My.Settings.InternetHost)) Then
                Return False
            End If

        Catch
        End Try
    End Function

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
    End Sub

    Private Sub FormSkin1_Click(sender As Object, e As EventArgs) Handles FormSkin1.Click

    End Sub


    ''' <summary>
    ''' Used by start_Load to fetch the component list synchronously before any update is offered.
    ''' </summary>
    Private WithEvents wx As New WebClient 'Webklient zum laden der Kopnenten liste
    Private WithEvents wx2 As New WebClient 'Webklient zum laden der Kopnenten liste

    ''' <summary>
    ''' Filled by changeloglesen and by the matching block in start_Load; start_Load puts it into
    ''' the changelog label once the component list has been read.
    ''' </summary>
    Public changelogend As String

    ''' <summary>
    ''' Runs the whole startup check with the form invisible, so the window only appears if at least
    ''' one component needs an update; on every other path the application exits without ever being
    ''' shown.
    ''' </summary>
    Private Sub start_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Opacity = 0 'Fenster ausblenden




        ' Both working folders are created up front because later steps write into them without
        ' checking first.
        If IO.Directory.Exists("C:/Server_Manager/Updates/") Then 'Verzeichniss hinzufügen
        Else
            MkDir("C:/Server_Manager/Updates/") 'Erzeugt Ordner, wenn er nicht da ist
        End If


        If IO.Directory.Exists("C:/Server_Manager/Update_Programm/") Then 'Verzeichniss hinzufügen
        Else
            MkDir("C:/Server_Manager/Update_Programm/") 'Erzeugt Ordner, wenn er nicht da ist
        End If

        'Ganze Banner stuf eignen auf tempordner umleiten und von da aus anzeigen!
        If IO.Directory.Exists("C:/Server_Manager/Update_Programm/Banner") Then
        Else
            ' The banner archive is fetched only when the Banner folder did not exist yet, so on
            ' later starts the banners already extracted there are reused.
            MkDir("C:/Server_Manager/Update_Programm/Banner")

            ' bannerladen has no Await before its download and extraction finish, so this call
            ' runs to completion inside Load and the banner files exist before bannerakt lists the
            ' folder.
            bannerladen()

        End If

        ' Starts the endless banner rotation; because it awaits on the UI thread, Load carries on
        ' past this call.
        bannerakt()

        Opacity = 0 'Fenster ausblenden
        ' Without an answer from the configured host the updater quits quietly and never shows its
        ' window.
        If (Internet() = False) Then
            Application.Exit()
        Else

            Try
                CheckForIllegalCrossThreadCalls = False
                ' A missing AppVersion file is treated as no installation, so the updater exits
                ' without a message.
                If My.Computer.FileSystem.FileExists("C:/Server_Manager/Versionen/AppVersion") = False Then
                    Application.Exit()
                    Exit Sub
                End If

                ' Wiping and recreating Updates removes leftover zip packages and also the update
                ' logs of earlier runs, because Installieren and FlatButton1_Click write their
                ' logs into this folder.
                If My.Computer.FileSystem.DirectoryExists("C:/Server_Manager/Updates") = True Then
                    My.Computer.FileSystem.DeleteDirectory("C:/Server_Manager/Updates", FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If

                MkDir("C:/Server_Manager/Updates")
                'Versionen einlesen
                Dim Versionenlesen() = File.ReadAllLines("C:/Server_Manager/Versionen/AppVersion")
                ' Only the first line is read, and it is converted to Integer; non-numeric text
                ' throws and ends up in the error dialog at the end of Load.
                Dim AppVersion As Integer = Versionenlesen(0) 'AppVersion einlesen

                Dim versiondateilink As String = My.Settings.UpdateServer & "Server_Manager/Komponenten.txt"
                Dim Versionsdateiziel As String = "C:/Server_Manager/Versionen/Vs.sm_man"
                ' Overwrites Vs.sm_man with the server's current component list; a failed download
                ' throws into the outer Catch.
                wx.DownloadFile(New Uri(versiondateilink), Versionsdateiziel)
                While wx.IsBusy = True
                End While


                Dim UpdateVorhanden As Boolean = False 'Boolean um zu sehen ob ein update verfügbar ist

                ' Each line of the list has the form name~version, for example "Core~12", and is
                ' checked against the local version file for that name.
                Using reader As StreamReader = File.OpenText("C:/Server_Manager/Versionen/Vs.sm_man") 'stet du darauf check ob ein update verfügbar ist
                    Do While Not (reader.Peek < 0) 'Start verschleiffe
                        Dim line As String
                        line = reader.ReadLine '(Verschleifen) Datein zeilenweise einlesen und danach die befehle ausführen und erst dann i + 1 führen und diesen vorgang wiederholen
                        ' Split takes "~" as a single character; a line without "~", including a
                        ' blank line, makes Splitdata(1) throw, which aborts the whole start with
                        ' the error dialog.
                        Dim Splitdata() As String = line.Split("~")
                        Dim serverversion As Integer = Splitdata(1) '--- ist der Versions Link

                        ' Only components with a local version file can be offered as checked
                        ' updates; for "Core~12" this file is "Core.SMKomponentenVersion".
                        If File.Exists("C:/Server_Manager/Versionen/" & Splitdata(0) & ".SMKomponentenVersion") Then
                            'Altverison einlesen
                            Using reader2 As StreamReader = File.OpenText("C:/Server_Manager/Versionen/" & Splitdata(0) & ".SMKomponentenVersion")
                                Do While Not (reader2.Peek < 0) 'Start verschleiffe
                                    ' ReadToEnd consumes the whole file, so this inner loop runs
                                    ' at most once, and the entire file content is converted to
                                    ' Integer.
                                    Dim altversion As Integer = reader2.ReadToEnd
                                    ' With a local value of 10 and a server value of 12, 10 < 12
                                    ' holds, so "Core~12" is listed, ticked and counted as an
                                    ' update; an equal or higher local version adds nothing.
                                    If altversion < serverversion Then
                                        CheckedListBox1.Items.Add(line)
                                        ' FindString looks for the first item that begins with
                                        ' this line's text, so the search normally finds the item
                                        ' that was just added.
                                        Dim idx As Integer = CheckedListBox1.FindString(line)
                                        If idx = ListBox.NoMatches Then
                                        Else
                                            CheckedListBox1.SetItemChecked(idx, True)
                                            changeloglesen(Splitdata(1), Splitdata(0)) 'Versions txt bestimmt es erst am ende und nicht nach jeder zeile
                                        End If

                                        'Verfügbare updates schreiben und updates einlesen

                                        Dim changelogread() = File.ReadAllLines("C:/Server_Manager/ChangeLog.txt")

                                        ' The default of Length means "not found": the collecting
                                        ' loop then starts past the end, its first access throws,
                                        ' and infotext stays empty.
                                        Dim versionzaehlung As Integer = changelogread.Length 'ohne Eintrag zur Version bleibt der Text leer

                                        Try
                                            For i As Integer = 0 To 999999
                                                ' A header line qualifies when it ends with the
                                                ' version text and contains "Komponente(name)"; if
                                                ' no line qualifies, the loop runs past the array's
                                                ' end and the exception simply ends the search.
                                                If changelogread(i) Like "*" & Splitdata(1) And changelogread(i) Like "*Komponente(" & Splitdata(0) & ")*" Then
                                                    versionzaehlung = i
                                                    Exit For
                                                End If

                                            Next
                                        Catch ex As Exception
                                        End Try


                                        ' Collects the lines that follow the header until a line
                                        ' beginning with "Realease"; the count of collected lines
                                        ' limits the text to seven.
                                        Dim zeilenzaehlung As Integer = 0
                                        Dim infotext As String
                                        Try
                                            For i As Integer = versionzaehlung + 1 To versionzaehlung + 1000
                                                If changelogread(i) Like "Realease*" Then
                                                    Exit For
                                                Else

                                                    If zeilenzaehlung = 7 Then
                                                        infotext = infotext & vbNewLine & "Für weitere Änderungen siehe 'ChangeLog'"
                                                        Exit For
                                                    Else
                                                        ' infotext starts as Nothing, and VB treats Nothing
                                                        ' as equal to "", so the first collected line is
                                                        ' taken without a leading line break.
                                                        If infotext = "" Then
                                                            infotext = changelogread(i)
                                                            zeilenzaehlung = zeilenzaehlung + 1
                                                        Else
                                                            infotext = infotext & vbNewLine & changelogread(i)
                                                            zeilenzaehlung = zeilenzaehlung + 1
                                                        End If
                                                    End If


                                                End If
                                            Next
                                        Catch ex As Exception
                                        End Try

                                        changelogend = infotext
                                        ' Only a listed component with an outdated local version
                                        ' sets this flag; components without a version file are
                                        ' listed but never make the window appear on their own.
                                        UpdateVorhanden = True
                                    End If
                                Loop

                            End Using
                        Else
                            ' A component with no local version file is shown unticked, so it is
                            ' installed only if the user ticks it.
                            CheckedListBox1.Items.Add(line)
                        End If


                        ' With exactly one item the label names it, for example "auf Core~12";
                        ' otherwise it shows the number of ticked items, which changes as each
                        ' line is processed.
                        If CheckedListBox1.Items.Count = 1 Then
                            version.Text = "auf " & CheckedListBox1.Items(0).ToString
                        Else
                            version.Text = CheckedListBox1.CheckedItems.Count & " Komponenten Updates"
                        End If
                    Loop

                End Using

                ' Nothing is newer on the server, so the updater closes without ever becoming
                ' visible.
                If UpdateVorhanden = False Then
                    Application.Exit()
                    Exit Sub
                Else
                End If

                'changelog erst einlesen lassen dann steht
                changelog.Text = changelogend
                ' Making the banner PictureBox the label's parent lets the label draw over the
                ' banner instead of over the form.
                changelog.Parent = PictureBox2

                'Schriften setzen
                MenuStrip1.Font = Font_SFmovieposter.GetInstance(14, FontStyle.Regular)
                FlatButton1.Font = Font_SFmovieposter.GetInstance(30, FontStyle.Bold)
                FlatButton2.Font = Font_SFmovieposter.GetInstance(23, FontStyle.Regular)


                'Fenster anzeigen Ausgabe about fehler setzen Transp. setzen
                Opacity = 1000
                Focus()

            Catch ex As Exception
                ' Every failure in the startup checks ends here; the window is still invisible, so
                ' the message box is the only thing the user sees before the exit.
                MsgBox("Fehler beim starten des Updaters! Fehler: " & ex.Message, MsgBoxStyle.Critical, "Fehler beim Starten")
                Application.Exit() 'das Fenster ist noch unsichtbar
            End Try
        End If
    End Sub

    'ChangeLog für eine Komponente lesen
    Sub changeloglesen(Updateversion As String, komponente As String)
        ' Reads the ChangeLog again on each call, finds the header line for this component and
        ' version, and stores up to seven following lines, separated by blank lines, in
        ' changelogend.
        Dim changelogread() = File.ReadAllLines("C:/Server_Manager/ChangeLog.txt")
        Dim versionzaehlung As Integer = changelogread.Length 'ohne Eintrag zur Version bleibt der Text leer

        Try
            For i As Integer = 0 To 999999
                ' Both patterns must hold: the line ends with the version text and contains
                ' "Komponente(komponente)"; the first line that matches wins.
                If changelogread(i) Like "*" + Updateversion And changelogread(i) Like "*Komponente(" + komponente + ")*" Then
                    versionzaehlung = i
                    Exit For
                End If

            Next
        Catch ex As Exception
        End Try


        Dim zeilenzaehlung As Integer = 0
        Dim infotext As String

        Try
            ' Collection stops at the next line beginning with "Realease", at the seventh
            ' collected line, or at the end of the file, where an exception ends the loop and
            ' keeps what was collected.
            For i As Integer = versionzaehlung + 1 To versionzaehlung + 1000
                If changelogread(i) Like "Realease*" Then
                    Exit For
                Else

                    If zeilenzaehlung = 7 Then
                        ' Here the hint is separated by a blank line, unlike the single line break
                        ' used by the copy of this logic in start_Load.
                        infotext = infotext & vbNewLine & vbNewLine & "Für weitere Änderungen siehe 'ChangeLog'"
                        Exit For
                    Else
                        If infotext = "" Then
                            infotext = changelogread(i)
                            zeilenzaehlung = zeilenzaehlung + 1

                        Else
                            infotext = infotext & vbNewLine & vbNewLine & changelogread(i)
                            zeilenzaehlung = zeilenzaehlung + 1

                        End If
                    End If

                End If
            Next
        Catch ex As Exception
        End Try
        ' Overwrites any earlier value, so after several calls only the last component's text
        ' remains.
        changelogend = infotext
    End Sub

    Private Sub InternetseiteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InternetseiteToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://servermanager.example")
    End Sub

    Private Sub ChangeLogAufrufenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogAufrufenToolStripMenuItem.Click
        Try
            ' Opens the text file with the program that Windows associates with it; if none is
            ' found, the error is shown instead of crashing the form.
            System.Diagnostics.Process.Start("C:/Server_Manager/ChangeLog.txt")
        Catch ex As Exception
            MsgBox("Fehler beim öffnen des Change Logs! FEhler: " & ex.Message, MsgBoxStyle.Critical, "Fehler")
        End Try

    End Sub
    Private Sub EulaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EulaToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start("C:/Server_Manager/Eula.txt")
        Catch ex As Exception
            MsgBox("Fehler beim öffnen der Eula! FEhler: " & ex.Message, MsgBoxStyle.Critical, "FEhler")
        End Try
    End Sub

    Private Sub YTKanalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles YTKanalToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.youtube.com/channel/CHANNEL_ID?sub_confirmation=1")
    End Sub

    Private Sub SpendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpendenToolStripMenuItem.Click
        System.Diagnostics.Process.Start("https://www.tipeeestream.com/example-user/donation")
    End Sub

    Public WithEvents GeneralClient As WebClient = New WebClient 'Webclient zum downloaden

    Private WithEvents Backgroundwc As WebClient = New WebClient 'Webclient zum Background downloaden

    ''' <summary>
    ''' Used by Installieren for package downloads; its DownloadProgressChanged event drives the
    ''' progress bar.
    ''' </summary>
    Private WithEvents downloadclient As WebClient = New WebClient

    ''' <summary>
    ''' Runs on a thread-pool thread started by FlatButton1_Click, so every control change goes
    ''' through Invoke; the steps download, extract and write the version file run strictly in that
    ''' order, and each step ends the Sub if it fails.
    ''' </summary>
    Sub Installieren(ByVal Toinstall As String)
        'Variablen erstellen
        Dim Splitdata() As String = Toinstall.Split("~")
        Dim komponentenname As String = Splitdata(0)
        Dim infoversion As String = Splitdata(1)

        Dim versionfile As String = "C:/Server_Manager/Versionen/" & komponentenname & ".SMKomponentenVersion"

        Dim downloadlink As String = My.Settings.UpdateServer & "Server_Manager/" & komponentenname & ".zip"
        Dim downloadziel As String = "C:/Server_Manager/Updates/" & komponentenname & ".zip"
        'Logger starten
        My.Application.Log.DefaultFileLogWriter.Location = Logging.LogFileLocation.Custom 'relativer Name unter dem Arbeitsverzeichnis
        ' The log settings are reapplied here because FlatButton1_Click closes the writer before
        ' starting this thread; My.Settings.Format, set in that handler, keeps both threads
        ' writing to the same log name.
        My.Application.Log.DefaultFileLogWriter.CustomLocation = CurDir()
        My.Application.Log.DefaultFileLogWriter.BaseFileName = "C:/Server_Manager/Updates/Update-Log-" & My.Settings.Format
        My.Application.Log.DefaultFileLogWriter.AutoFlush = True
        My.Application.Log.WriteEntry("Komponente zu Installieren: " & komponentenname & "      Version " & infoversion, TraceEventType.Information)
        My.Application.Log.WriteEntry("Webclient anfrage an: " & downloadlink, TraceEventType.Information)
        My.Application.Log.WriteEntry("Speicherziel: " & downloadziel, TraceEventType.Information)

        Try
            ' The Task is kept so its result can be awaited below; the busy loop only waits while
            ' the progress event updates the bar.
            Dim download As Task = downloadclient.DownloadFileTaskAsync(New Uri(downloadlink), downloadziel) 'Hier downloadclient verwendet im custom Code um danach aud fortschritt zu prüfen mit my.Webclient
            Invoke(Sub() Status.Text = "Empfange Daten: " & Toinstall)
            My.Application.Log.WriteEntry("Starte download", TraceEventType.Information)
            Invoke(Sub() fortschritt.Text = "Lade...")
            Invoke(Sub() Status.Text = "Update wird heruntergeladen")
            While downloadclient.IsBusy = True
                'downlaod
            End While
            ' GetResult rethrows any download error, so a failed transfer reaches the Catch
            ' instead of counting as a success.
            download.GetAwaiter().GetResult() 'wirft den Fehler des Downloads
            My.Application.Log.WriteEntry("Download erffolgreich", TraceEventType.Information)
        Catch ex As Exception
            My.Application.Log.WriteEntry("Download fehlgeschlagen! " & ex.Message, TraceEventType.Critical)
            ' If the user answers No in Fehler, the method still leaves here, so the component's
            ' version file is not updated and the component still counts as outdated on the next
            ' start.
            Fehler("Fehler beim herunterladen", "Herunterladen " & komponentenname, ex.Message) 'Sub wird aufgerufen und das programm geschlossen
            My.Application.Log.DefaultFileLogWriter.Close()
            Exit Sub 'ohne Paket keine neue Version eintragen
        End Try

        'Download entpacken
        Invoke(Sub() Status.Text = "Entpacke: " & Toinstall)


        My.Application.Log.WriteEntry("Biginne entpacken: " & downloadziel, TraceEventType.Information)
        Try


            Using zip1 As ZipFile = ZipFile.Read(downloadziel)
                ' Reports byte progress during extraction to MyextractProgress, which updates the
                ' same progress bar that the download used.
                AddHandler zip1.ExtractProgress, AddressOf MyextractProgress
                Dim e As ZipEntry
                For Each e In zip1
                    ' Entries are extracted relative to C:/Server_Manager and replace existing
                    ' files without asking, so the archive's folder layout decides where each file
                    ' lands.
                    e.Extract("C:/Server_Manager", ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            My.Application.Log.WriteEntry("entpacken erffolgreich", TraceEventType.Information)
        Catch ex As Exception
            My.Application.Log.WriteEntry("entpacken fehlgeschlagen", TraceEventType.Critical)
            Fehler("Fehler beim entpacken", "Entpacken " & komponentenname, ex.Message) 'Sub wird aufgerufen und das programm geschlossen
            My.Application.Log.DefaultFileLogWriter.Close()
            Exit Sub 'ohne Entpacken keine neue Version eintragen
        End Try


        'Version setzen und schreiben
        Try
            My.Application.Log.WriteEntry("Setze Version: " & infoversion & "   In Pfad: " & versionfile, TraceEventType.Information)
            Invoke(Sub() Status.Text = "Setze neue Version: " & infoversion)
            If Not File.Exists(versionfile) Then
                File.Delete(versionfile)
            End If
            ' Writing the new version text is what stops start_Load from offering this component
            ' again, because it compares this file's content with the server list.
            Using versionWriter As IO.StreamWriter = File.CreateText(versionfile)
                versionWriter.WriteLine(infoversion)
            End Using
            My.Application.Log.WriteEntry("Version setzen erffolgreich", TraceEventType.Information)
        Catch ex As Exception
            My.Application.Log.WriteEntry("Version setzen ^Fehlgeschlagen: " & ex.Message, TraceEventType.Critical)
            Fehler("Fehler beim Versionssetzen", "Versionsetzen " & komponentenname, ex.Message) 'Sub wird aufgerufen und das programm geschlossen
        End Try
        ' The log writer is closed so the UI thread can reopen the same log file after this thread
        ' returns.
        My.Application.Log.DefaultFileLogWriter.Close() 'Logdatei für den anderen Thread freigeben

    End Sub

    ''' <summary>
    ''' Shows a Yes/No error dialog on the UI thread; Yes exits the application, No returns to the
    ''' caller, which then decides whether to go on.
    ''' </summary>
    Sub Fehler(MSG As String, Sektion As String, detailmsg As String)
        ' Invoke returns the dialog's result to the worker thread, so the comparison with vbYes
        ' happens after the user has answered.
        If Invoke(Function() MsgBox("           Fehler beim Installieren eines Updates!               " & vbCrLf & vbCrLf & "    Beim Installieren eines Updates ist ein kritischer Fehler beim " & Sektion & " aufgetreten! " _
                  & vbCrLf & "Durch diesen Fehler kann das Updaten nicht richtig fertigestellt werden! " & vbCrLf & vbCrLf & "Fehler Nachricht: " & MSG & vbCrLf & "Exakter Fehler: " & detailmsg _
                  & vbCrLf & "Aufgetreten in: " & Sektion & vbCrLf & " Willst du das Update abbrechen?", MsgBoxStyle.YesNo + MsgBoxStyle.Critical, "Fehler beim Updaten")) = vbYes Then
            ' Application.Exit gives the close reason ApplicationExitCall, which start_FormClosing
            ' lets through without asking again.
            Invoke(Sub() Application.Exit())
        Else
        End If
    End Sub

    Private Sub MyextractProgress(sender As Object, e As ExtractProgressEventArgs)
        If e.BytesTransferred > 0 Then
            ' The check for a positive total prevents a division by zero; for 512 of 2048 bytes,
            ' 512 * 100 \ 2048 gives 25, shown as "25%".
            If e.TotalBytesToTransfer > 0 Then
                Invoke(Sub()
                           Me.FlatProgressBar1.Value = CInt((e.BytesTransferred * 100) \ e.TotalBytesToTransfer)
                           fortschritt.Text = (e.BytesTransferred * 100) \ e.TotalBytesToTransfer & "%"
                       End Sub)


            End If
        End If
    End Sub

    ''' <summary>
    ''' Toggles the update list over the banner and switches the button text between showing and
    ''' hiding it.
    ''' </summary>
    Private Sub FlatButton2_Click(sender As Object, e As EventArgs) Handles FlatButton2.Click
        CheckedListBox1.Parent = PictureBox2
        If CheckedListBox1.Visible = True Then
            CheckedListBox1.Visible = False
            FlatButton2.Text = ">Verfügbare Updates anzeigen<"
        Else
            CheckedListBox1.Visible = True
            FlatButton2.Text = ">Updates ausblenden<"
        End If
    End Sub

    ''' <summary>
    ''' Replaces the selection controls with the progress controls before the installation starts,
    ''' so the ticked items can no longer be changed from the list.
    ''' </summary>
    Sub Fortschrittanzeige()
        FlatButton2.Visible = False
        FlatButton1.Visible = False
        fortschritt.Visible = True
        Fortschrittlbl.Visible = True
        Status.Visible = True
        Statuslbl.Visible = True
        FlatProgressBar1.Visible = True
        Updateslbl.Visible = True
        Updatesanzeige.Visible = True
        CheckedListBox1.Visible = False


    End Sub

    Private Sub FlatClose1_Click(sender As Object, e As EventArgs) Handles FlatClose1.Click

    End Sub

    Private Sub start_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closes started by Application.Exit, as used in Load, Fehler and after installing, skip
        ' the confirmation.
        If e.CloseReason = CloseReason.ApplicationExitCall Then Exit Sub 'Das Programm beendet sich selbst: nicht nachfragen
        Dim button As DialogResult = MsgBox("Willst du das Setup wirklich abbrechen?", vbYesNo + MsgBoxStyle.Question, "Setup abbrechen")
        ' End stops the whole process at once, even while an installation thread is still running.
        If button = DialogResult.Yes Then
            End
        End If
        ' No keeps the form open by cancelling the close.
        If button = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' Raised during package downloads started by Installieren; the handler marshals the percentage
    ''' to the label and the progress bar.
    ''' </summary>
    Private Sub downloadclient_DownloadProgressChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs) Handles downloadclient.DownloadProgressChanged

        Try 'sender = Webklient name e = Antwort ist ja oder nich im besten Fall steht sie
            'e kann ausverlesen werden dazu wird einfach mit (e.) aufgerufen worden
            Invoke(Sub()
                       fortschritt.Text = e.ProgressPercentage & "%" 'Anzuzeiegen ist oben in progress bar die nummer statt a +b usw.
                       FlatProgressBar1.Value = e.ProgressPercentage
                       FlatProgressBar1.Refresh()
                   End Sub)
        Catch ex As Exception
        End Try
    End Sub

    'Ganze Banner ersetzen auf tempordnern anzeigen
    Async Sub bannerakt()
        ' Shows each banner image for five seconds in an endless loop on the UI thread, working
        ' from copies in the Temp folder so that the original files are never held open by the
        ' displayed image.
        Do
            'Ladet alle banner bilder aus dem ordner im Temp ordner
            Dim aryFi As String() = IO.Directory.GetFiles("C:/Server_Manager/Update_Programm/Banner")


            ' GetFiles lists only files at the top level of Banner, so the Temp subfolder and its
            ' copies are not shown as banners.
            For Each dateiname As String In aryFi

                Dim zeitstempel As String

                Try
                    ' The millisecond timestamp gives each copy a new name, so a new copy never
                    ' collides with an older one that is still locked.
                    zeitstempel = Now.ToString("yyyy-MM-dd-HH-mm-ss-fff")
                    If Not System.IO.Directory.Exists("C:/Server_Manager/Update_Programm/Banner/Temp") Then
                        MkDir("C:/Server_Manager/Update_Programm/Banner/Temp")
                    End If
                    My.Computer.FileSystem.CopyFile(dateiname, "C:/Server_Manager/Update_Programm/Banner/Temp/" & zeitstempel)
                    ' Image.FromFile keeps the file locked while the image is in use, which is why
                    ' the copy is loaded instead of the banner itself.
                    PictureBox2.Image = Image.FromFile("C:/Server_Manager/Update_Programm/Banner/Temp/" & zeitstempel)
                    PictureBox2.Refresh()
                Catch ex As Exception
                End Try
                ' Awaiting yields to the UI thread, so the form stays responsive between images.
                Await Task.Delay(5000)

            Next


            ' Clears the copies after each round; the copy still on screen is locked, so its
            ' deletion fails silently and it is removed in a later round.
            Dim aryFi2 As String() = IO.Directory.GetFiles("C:/Server_Manager/Update_Programm/Banner/Temp")
            For Each zuloeschen As String In aryFi2
                Try
                    System.IO.File.Delete(zuloeschen)
                Catch ex As Exception

                End Try


            Next
        Loop

    End Sub

    'bilder laden für banner widerholen
    Async Sub bannerladen()
        ' Downloads Banner.zip from the update server and extracts it into the Banner folder; all
        ' errors are swallowed, so the startup continues without banners.
        Try
            Dim downloadlink As String = My.Settings.UpdateServer & "Banner.zip"
            Dim downloadziel As String = "C:/Server_Manager/Update_Programm/Banner.zip"
            ' DownloadFile is synchronous, so the archive is complete on disk before extraction
            ' begins.
            Backgroundwc.DownloadFile(New Uri(downloadlink), downloadziel)
            While Backgroundwc.IsBusy = True
            End While

            ' Existing banner files are overwritten, so a new archive replaces images with the
            ' same names.
            Using zip1 As ZipFile = ZipFile.Read("C:/Server_Manager/Update_Programm/Banner.zip")
                Dim e As ZipEntry

                For Each e In zip1
                    e.Extract("C:/Server_Manager/Update_Programm/Banner", ExtractExistingFileAction.OverwriteSilently)
                Next
            End Using
            Await Task.Delay(5)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Installs the ticked components one after another, each on a worker thread, and keeps one log
    ''' file shared with Installieren.
    ''' </summary>
    Private Async Sub FlatButton1_Click(sender As Object, e As EventArgs) Handles FlatButton1.Click

        ' This timestamp becomes part of the log file name, which Installieren reads so that both
        ' write to the same log.
        My.Settings.Format = Now.ToString("yyyy-MM-dd-HH-mm-ss-fff")


        Fortschrittanzeige()


        CheckForIllegalCrossThreadCalls = False
        My.Application.Log.DefaultFileLogWriter.Location = Logging.LogFileLocation.Custom 'relativer Name unter dem Arbeitsverzeichnis
        My.Application.Log.DefaultFileLogWriter.CustomLocation = CurDir()
        ' The log lives in the Updates folder, which start_Load empties at the next start.
        My.Application.Log.DefaultFileLogWriter.BaseFileName = "C:/Server_Manager/Updates/Update-Log-" & My.Settings.Format
        My.Application.Log.DefaultFileLogWriter.AutoFlush = True
        My.Application.Log.WriteEntry("Update Log Server_Manager   Datum:" & Date.Today & "     Genau:  " & My.Settings.Format, TraceEventType.Information)
        My.Application.Log.WriteEntry("Komponenten zu Installieren: " & CheckedListBox1.CheckedItems.Count.ToString, TraceEventType.Information)
        My.Application.Log.WriteEntry("---------------------------------------------------------", TraceEventType.Information)
        Updatesanzeige.Text = "0 von " & CheckedListBox1.CheckedItems.Count.ToString
        Dim counter As Integer = 0

        'CheckedListBcheckeditems repent den sender ab also welches item gecheckd wurde
        For Each Item In CheckedListBox1.CheckedIndices
            My.Application.Log.WriteEntry("Starte Thread Installieren(" & CheckedListBox1.Items(Item).ToString & ") )", TraceEventType.Information)
            ' The writer is closed before each worker starts, because Installieren reconfigures
            ' and writes to the same log file.
            My.Application.Log.DefaultFileLogWriter.Close() 'Logdatei für den Installieren-Thread freigeben
            ' Awaiting each Task.Run keeps the installations sequential, so only one download and
            ' extraction uses downloadclient at a time.
            Await Task.Run(Sub() Installieren(CheckedListBox1.Items(Item).ToString))

            ' The counter also counts components whose installation failed and returned early,
            ' because Installieren does not report failure to this loop.
            counter = counter + 1
            Updatesanzeige.Text = counter & " von " & CheckedListBox1.CheckedItems.Count.ToString
        Next
        My.Application.Log.WriteEntry("Installieren abgeschlossen", TraceEventType.Information)
        fortschritt.Text = "---"
        Status.Text = "Update Beendet"
        MsgBox("Updates wurden Installiert!", MsgBoxStyle.Information, "Installiert")
        ' Exits through Application.Exit so start_FormClosing does not ask for confirmation.
        Application.Exit()
    End Sub
End Class
