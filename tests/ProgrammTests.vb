Imports Server_Manager_Updater

''' <summary>
''' Checks small parts of the program without the update server: reading the login from the default
''' Form1 instance, hashing text with MD5, and loading the start window's pictures.
''' </summary>
Public Class ProgrammTests

    <Fact>
    Sub LoginLiestDasLabelDerStandardinstanz()
        ' The value is set on the default instance, which Login must read instead of a new form.
        Server_Manager_Updater.My.MyProject.Forms.Form1.Auslesendatei.Text = "Anmeldedaten"
        Assert.Equal("Anmeldedaten", Module1.Login())
    End Sub

    <Fact>
    Sub MD5EinesTextes()
        Using form As New start()
            Assert.Equal("D4-1D-8C-D9-8F-00-B2-04-E9-80-09-98-EC-F8-42-7E", form.GetMD5FromString(""))
            Assert.Equal("90-01-50-98-3C-D2-4F-B0-D6-96-3F-7D-28-E1-7F-72", form.GetMD5FromString("abc"))
        End Using
    End Sub

    <Fact>
    Sub StartfensterLaedtSeineBilder()
        Using form As New start()
            Assert.NotNull(form.PictureBox1.Image)
            Assert.NotNull(form.PictureBox2.Image)
        End Using
    End Sub

End Class
