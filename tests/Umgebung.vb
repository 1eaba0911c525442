Imports System.IO
Imports System.Reflection

''' <summary>
''' Serves the update server of stubs/ on 127.0.0.1 for all tests and points the program's settings at it.
''' </summary>
Public Class UpdateServer
    Implements IDisposable

    Public Shared ReadOnly Projekt As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../.."))
    Private Const Port As Integer = 18452
    Private ReadOnly server As Process

    Sub New()
        server = Process.Start("bash", $"-c ""exec bash '{Projekt}/stubs/server.sh' '{Path.Combine(Path.GetTempPath(), "updateserver-tests")}' {Port} > /dev/null 2>&1""")
        Server_Manager_Updater.My.MySettings.Default("UpdateServer") = $"http://127.0.0.1:{Port}/"
        Server_Manager_Updater.My.MySettings.Default("InternetHost") = "127.0.0.1"
        Cursor.Position = Point.Empty 'Zeiger neben die Fenster, sonst erreichen Mausereignisse schon entsorgte Fenster
        Dim bereit = Date.Now.AddSeconds(20)
        Do
            Try
                Using client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                    Exit Do
                End Using
            Catch When Date.Now < bereit
                Threading.Thread.Sleep(100)
            End Try
        Loop
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub

End Class

<CollectionDefinition("Updater")>
Public Class UpdaterCollection
    Implements ICollectionFixture(Of UpdateServer)
End Class

''' <summary>
''' A fresh copy of the sample tree as C:/Server_Manager in a new working folder.
''' </summary>
Public Class Installation

    Public Shared Function Neu() As String
        Dim ordner = Path.Combine(Path.GetTempPath(), "updater-" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(UpdateServer.Projekt, "stubs/Server_Manager"), Path.Combine(ordner, "C:/Server_Manager"))
        Directory.SetCurrentDirectory(ordner)
        Server_Manager_Updater.My.Application.Log.DefaultFileLogWriter.Close() 'schreibt sonst noch in die Logdatei des vorigen Tests
        Application.DoEvents() 'nimmt das Ende aus einem Application.Exit des vorigen Tests ab, sonst endet der nächste Dialog sofort
        Return Path.Combine(ordner, "C:/Server_Manager")
    End Function

End Class

''' <summary>
''' Answers each modal question of the code under test with the given answer and records its caption.
''' </summary>
Public Class Fragen
    Implements IDisposable

    Public ReadOnly Titel As New List(Of String)
    Public ReadOnly AusFremdemThread As New List(Of String)
    Private ReadOnly antwort As DialogResult
    Private ReadOnly jaBei As String
    Private WithEvents Uhr As New Timer With {.Interval = 50}

    ''' <param name="jaBei">the caption of a question to answer with Yes instead</param>
    Sub New(antwort As DialogResult, Optional jaBei As String = Nothing)
        Me.antwort = antwort
        Me.jaBei = jaBei
        Uhr.Start()
    End Sub

    Private Sub Uhr_Tick(sender As Object, e As EventArgs) Handles Uhr.Tick
        For Each frage In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
            Titel.Add(frage.Text)
            If frage.InvokeRequired Then AusFremdemThread.Add(frage.Text)
            frage.DialogResult = If(frage.Text = jaBei, DialogResult.Yes, antwort)
        Next
    End Sub

    ''' <summary>
    ''' Pumps messages until the condition holds, at most 30 seconds.
    ''' </summary>
    Public Shared Sub Warten(bis As Func(Of Boolean))
        Dim ende = Date.Now.AddSeconds(30)
        Do Until bis() OrElse Date.Now > ende
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' Raises a pointer event on a control the way the mouse does, through its On... method (OnClick, OnMouseDown, ...).
    ''' </summary>
    Public Shared Sub Ausloesen(ziel As Control, ereignis As String, Optional e As EventArgs = Nothing)
        GetType(Control).GetMethod(ereignis, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ziel, {If(e, EventArgs.Empty)})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Uhr.Dispose()
    End Sub

End Class
