Imports System.IO
Imports Xunit

''' <summary>
''' Each test clicks Button2 through Answer, which records every modal form the batch opens. The
''' first form gets the given answer and any later one is cancelled, so Assert.Single fails if the
''' batch shows more than one message box.
''' </summary>
Public Class BatchTests
    <Fact>
    Public Sub StartWatermarkingSavesAStampedCopyOfEachPicture()
        Dim folder = PictureFolder("a.png", "b.jpg")
        Dim output = Path.Combine(folder, "myButterfly-watermarked-images")
        Using form = Browsed(folder)
            Dim said = Answer(AddressOf form.Button2.PerformClick, Answered(DialogResult.OK))
            ' The final message names the output folder, a subfolder of the browsed folder.
            Assert.EndsWith(": DONE! All Images saved in Directory: " & output, Assert.Single(said))
            ' Two pictures give "2 of 2", and the progress bar ends at its maximum.
            Assert.Equal("Processing 2 of 2 Items.", form.ToolStripStatusLabel1.Text)
            Assert.Equal(form.ProgressBar1.Maximum, form.ProgressBar1.Value)
        End Using
        For Each name In {"a.png", "b.jpg"}
            Using copy = Image.FromFile(Path.Combine(output, name))
                ' The copies keep their source names, b.jpg included, although the helper wrote
                ' PNG data. The source pictures are plain white, so a non-empty box of non-white
                ' pixels shows that each copy was stamped.
                Assert.False(Stamp(copy).Box.IsEmpty)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub AnIndexedColourPictureIsSkippedAndTheOthersStamped()
        Dim folder = PictureFolder("a.png")
        ' GDI+ cannot make a Graphics object on an indexed pixel format, so stamping this picture
        ' fails while a.png still succeeds.
        Using indexed As New Bitmap(800, 300, Imaging.PixelFormat.Format8bppIndexed)
            indexed.Save(Path.Combine(folder, "indexed.png"), Imaging.ImageFormat.Png)
        End Using
        Using form = Browsed(folder)
            ' A user picks the other picture first, so the batch's selection reaches the bad one.
            form.ListBox1.SelectedIndex = 1 - form.ListBox1.Items.IndexOf("indexed.png")
            Dim said = Answer(AddressOf form.Button2.PerformClick, Answered(DialogResult.OK))
            Assert.Contains(": Skipped 1 Error Files!", Assert.Single(said))
        End Using
        Using copy = Image.FromFile(Path.Combine(folder, "myButterfly-watermarked-images", "a.png"))
            Assert.False(Stamp(copy).Box.IsEmpty)
        End Using
    End Sub

    <Fact>
    Public Sub WhenTheOutputFolderCannotBeMadeTheFormStaysUsable()
        Dim folder = PictureFolder("a.png")
        ' A file already at the output folder's path stops the folder from being created.
        File.WriteAllText(Path.Combine(folder, "myButterfly-watermarked-images"), "a file in the way")
        Using form = Browsed(folder)
            Dim said = Answer(AddressOf form.Button2.PerformClick, Answered(DialogResult.OK))
            Assert.Contains(": Error creating Directoty: ", Assert.Single(said))
            ' The control's name is the assert message, so a failure names the control that stayed
            ' disabled.
            Assert.All({form.GroupBox2, form.GroupBox3, form.ListBox1, form.Button3, form.Button2},
                       Sub(control) Assert.True(control.Enabled, control.Name))
        End Using
    End Sub

    <Fact>
    Public Sub WithNoFolderStartWatermarkingDoesNothing()
        Using form As New Form1()
            form.Show()
            ' No answers are given, so an empty result means no modal form opened at all; the
            ' status label keeps its starting text.
            Assert.Empty(Answer(AddressOf form.Button2.PerformClick))
            Assert.Equal("0 of 0", form.ToolStripStatusLabel1.Text)
        End Using
    End Sub
End Class
