Imports System.Reflection
Imports Xunit

''' <summary>
''' Each test browses to a folder of white pictures and reads the stamp from picContainer.Image with
''' Stamp, after changing one setting.
''' </summary>
Public Class StampTests
    <Fact>
    Public Sub EachPositionPutsTheStampInItsPartOfThePicture()
        Using form = Browsed(PictureFolder("a.png"))
            ' Button i stands for row i \ 3 and column i Mod 3.
            Dim buttons = {form.RadioButton1, form.RadioButton2, form.RadioButton3,
                           form.RadioButton4, form.RadioButton5, form.RadioButton6,
                           form.RadioButton7, form.RadioButton8, form.RadioButton9}
            For i = 0 To 8
                buttons(i).PerformClick()
                Dim box = Stamp(form.picContainer.Image).Box
                ' The box centre times 3, divided by the picture width, gives the column third.
                ' For example, a centre at x=700 gives 2100 \ 800 = 2, the right column.
                Assert.Equal(i Mod 3, (box.Left + box.Width \ 2) * 3 \ 800)
                ' Rows use the 300-pixel height in the same way. A centre at y=150 gives 450 \ 300
                ' = 1, the middle row.
                Assert.Equal(i \ 3, (box.Top + box.Height \ 2) * 3 \ 300)
                ' The middle row is centred vertically.
                If i \ 3 = 1 Then Assert.InRange(box.Top + box.Height \ 2, 146, 154)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub OpacityTextFontAndColourRedrawTheStamp()
        Using form = Browsed(PictureFolder("a.png"))
            form.cboOpacity.SelectedIndex = 0
            Dim strong = Stamp(form.picContainer.Image)
            ' At opacity index 0 the darkest pixel is exactly the default red, so nothing is
            ' blended with the white.
            Assert.Equal(Color.Red.ToArgb(), strong.Darkest.ToArgb())
            form.cboOpacity.SelectedIndex = 4
            ' At index 4 the darkest green stays near white's 255, so only a faint red is drawn.
            Assert.InRange(Stamp(form.picContainer.Image).Darkest.G, 225, 235)

            form.txtWaterMark.Text = "X"
            ' The new text is applied only when Enter is pressed, not while it is typed.
            PressEnter(form.txtWaterMark)
            Dim shorter = Stamp(form.picContainer.Image).Box
            Assert.True(shorter.Width < strong.Box.Width)

            ' PickFont changes the dialog's font size and colour, then answers OK.
            Answer(AddressOf form.Button3.PerformClick, PickFont(form, 24, Color.Blue))
            ' Button3 shows the chosen size and colour in the same format it starts with.
            Assert.EndsWith(", 24, Color [Blue]", form.Button3.Text)
            Dim bigger = Stamp(form.picContainer.Image)
            Assert.True(bigger.Box.Height > shorter.Height)
            ' A blue stamp has a darkest pixel with more blue than red.
            Assert.True(bigger.Darkest.B > bigger.Darkest.R)
        End Using
    End Sub

    <Fact>
    Public Sub TheFontDialogOpensWithTheStampsFontAndColour()
        Using form = Browsed(PictureFolder("a.png"))
            Dim opened As New List(Of String)
            Answer(AddressOf form.Button3.PerformClick, PickFont(form, 24, Color.Blue, opened))
            Answer(AddressOf form.Button3.PerformClick, PickFont(form, 30, Color.Green, opened))
            ' Each opening records the settings it showed. The first is the default 12 and red;
            ' the second is the 24 and blue picked just before, not the defaults again.
            Assert.Equal({"12, Color [Red]", "24, Color [Blue]"}, opened)
        End Using
    End Sub

    <Fact>
    Public Sub WithNoFolderOpacityAsksToBrowseAndEmptyTextLeavesThePictureUnstamped()
        Using form As New Form1()
            form.Show()
            ' Changing the opacity before any folder is browsed shows a single message asking for
            ' one.
            Dim said = Answer(Sub() form.cboOpacity.SelectedIndex = 0, Answered(DialogResult.OK))
            Assert.EndsWith(": First browse to select your Picture folder.", Assert.Single(said))
        End Using
        Dim folder = PictureFolder("a.png", "b.png")
        Using form = Browsed(folder)
            form.txtWaterMark.Text = ""
            ' With empty text, picking another picture opens no dialog and draws no stamp.
            Assert.Empty(Answer(Sub() form.ListBox1.SelectedIndex = 1))
            Assert.True(Stamp(form.picContainer.Image).Box.IsEmpty)
        End Using
    End Sub

    ''' <summary>
    ''' Answers the font dialog with size and colour, as a user picks them, after noting in
    ''' opened the size and colour it opened with.
    ''' </summary>
    Private Function PickFont(form As Form1, size As Single, colour As Color, Optional opened As List(Of String) = Nothing) As Action(Of Form)
        Return Sub(dialog)
                   ' When no list is passed, opened is Nothing and the ?. skips the note.
                   opened?.Add(form.FontDialog1.Font.Size & ", " & form.FontDialog1.Color.ToString())
                   ' The new font keeps the current family and changes only its size.
                   form.FontDialog1.Font = New Font(form.FontDialog1.Font.FontFamily, size)
                   form.FontDialog1.Color = colour
                   dialog.DialogResult = DialogResult.OK
               End Sub
    End Function

    Private Sub PressEnter(box As TextBox)
        ' OnKeyDown is protected on Control, so reflection calls it to act as a real Enter key
        ' press.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).
            Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub
End Class
