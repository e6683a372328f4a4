Imports System.IO
Imports Xunit

''' <summary>
''' Browsing with Button4 fills ListBox1 with the folder's pictures and shows the selected one
''' stamped in picContainer.
''' </summary>
Public Class FolderTests
    <Fact>
    Public Sub BrowseListsThePicturesAndShowsTheFirstStamped()
        Dim folder = PictureFolder("a.jpg", "b.jpeg", "c.bmp", "d.png", "E.JPG", "F.JPEG", "G.BMP", "H.PNG", "i.Jpg")
        File.WriteAllText(Path.Combine(folder, "notes.txt"), "not a picture")
        Using form = Browsed(folder)
            ' Ordinal order puts upper case before lower case. Only extensions written all in
            ' lower or all in upper case are expected, so i.Jpg and notes.txt are not listed.
            Assert.Equal({"E.JPG", "F.JPEG", "G.BMP", "H.PNG", "a.jpg", "b.jpeg", "c.bmp", "d.png"},
                         form.ListBox1.Items.Cast(Of String).OrderBy(Function(name) name, StringComparer.Ordinal))
            Assert.Equal(0, form.ListBox1.SelectedIndex)
            Assert.False(Stamp(form.picContainer.Image).Box.IsEmpty)

            form.FolderBrowserDialog1.SelectedPath = PictureFolder("z.png")
            ' A cancelled browse to another folder leaves the eight names in place, and the folder
            ' dialog is the only modal form.
            Assert.Single(Answer(AddressOf form.Button4.PerformClick, Answered(DialogResult.Cancel)))
            Assert.Equal(8, form.ListBox1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub PickingAPictureShowsItStampedAndABadFileKeepsThePreview()
        Dim folder = PictureFolder("a.png")
        SavePicture(Path.Combine(folder, "b.png"), 400)
        File.WriteAllText(Path.Combine(folder, "c.png"), "not a picture")
        Using form = Browsed(folder)
            Dim first = form.picContainer.Image
            ' Answer is given no answers, so Assert.Empty shows that picking a readable picture
            ' opens no dialog.
            Assert.Empty(Answer(Sub() form.ListBox1.SelectedItem = "b.png"))
            ' The picture that was shown before is released, not left for the collector.
            Assert.Throws(Of ArgumentException)(Function() first.Width)
            Dim shown = form.picContainer.Image
            ' A width of 400 tells b.png apart from the 800-wide first picture.
            Assert.Equal(400, shown.Width)
            Assert.False(Stamp(shown).Box.IsEmpty)

            Dim said = Answer(Sub() form.ListBox1.SelectedItem = "c.png", Answered(DialogResult.OK))
            Assert.StartsWith("File Open Error: ", Assert.Single(said))
            ' The unreadable c.png leaves the same Image object in place, not a reloaded copy.
            Assert.Same(shown, form.picContainer.Image)
        End Using
    End Sub
End Class
