Imports Server_Manager_Updater

''' <summary>
''' Checks the start window's own frame by simulated input: closing asks first, only the header
''' strip drags the window, and the progress bar paints its share. Events are raised straight on
''' controls through Fragen.Ausloesen, and a Fragen instance answers modal dialogs on a timer, so no
''' real pointer is needed.
''' </summary>
<Collection("Updater")>
Public Class FensterTests

    <Fact>
    Sub SchliessenFragtNachUndNeinBehaeltDasFenster()
        ' Gives the window a fresh sample tree and working folder before it is built.
        Installation.Neu()
        Using fragen As New Fragen(DialogResult.No), form As New start()
            form.Show()
            Fragen.Ausloesen(form.FlatClose1, "OnClick")
            Assert.Equal({"Setup abbrechen"}, fragen.Titel)
            Assert.True(form.Visible)
        End Using
    End Sub

    <Fact>
    Sub NurDieKopfzeileVerschiebtDasFenster()
        Using form As New start()
            form.Location = New Point(100, 100)
            ' The drag moves the pointer by (50,30), so the window goes from (100,100) to
            ' (150,130). The second drag starts at y 300, below the header, and must leave it
            ' where it is.
            Ziehen(form.FormSkin1, New Point(600, 20), New Point(650, 50))
            Assert.Equal(New Point(150, 130), form.Location)
            Ziehen(form.FormSkin1, New Point(600, 300), New Point(700, 400))
            Assert.Equal(New Point(150, 130), form.Location)
        End Using
    End Sub

    Private Sub Ziehen(kopf As Control, von As Point, nach As Point)
        Fragen.Ausloesen(kopf, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, von.X, von.Y, 0))
        Fragen.Ausloesen(kopf, "OnMouseMove", New MouseEventArgs(MouseButtons.Left, 0, nach.X, nach.Y, 0))
        Fragen.Ausloesen(kopf, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, nach.X, nach.Y, 0))
    End Sub

    <Fact>
    Sub FortschrittsbalkenFuelltDenAnteilVonValue()
        Using form As New start()
            Dim balken = form.FlatProgressBar1
            balken.Value = 40
            Using bild As New Bitmap(balken.Width, balken.Height)
                balken.DrawToBitmap(bild, New Rectangle(Point.Empty, balken.Size))
                ' With Value 40, the filled part ends at 40 percent of the width. The pixels 5 to
                ' either side of that edge must be the progress colour and the back colour.
                Dim grenze = balken.Width * 40 \ 100
                Assert.Equal(balken.ProgressColor.ToArgb(), bild.GetPixel(grenze - 5, balken.Height \ 2).ToArgb())
                Assert.Equal(balken.BackColor.ToArgb(), bild.GetPixel(grenze + 5, balken.Height \ 2).ToArgb())
            End Using
        End Using
    End Sub

End Class
