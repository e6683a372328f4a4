Imports System.IO
Imports System.Reflection
Imports Xunit

' The tests share one display and open modal dialogs, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives Form1 as a user does: pictures in a fresh folder, the form shown, and each modal
''' dialog answered by a WinForms Timer started before the click.
''' </summary>
Friend Module Helpers
    ''' <summary>Makes a new folder holding a white 800x300 PNG picture under each name.</summary>
    Function PictureFolder(ParamArray names As String()) As String
        Dim folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(folder)
        For Each name In names
            SavePicture(Path.Combine(folder, name), 800)
        Next
        Return folder
    End Function

    Sub SavePicture(file As String, width As Integer)
        Using picture As New Bitmap(width, 300)
            Using g = Graphics.FromImage(picture)
                g.Clear(Color.White)
            End Using
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>Shows a new Form1 and browses it to folder with Button4.</summary>
    Function Browsed(folder As String) As Form1
        Dim form As New Form1()
        form.Show()
        form.FolderBrowserDialog1.SelectedPath = folder
        Answer(AddressOf form.Button4.PerformClick, Answered(DialogResult.OK))
        Return form
    End Function

    ''' <summary>
    ''' Runs click while each modal form that it opens is answered, in turn, by the next of
    ''' answers; a form past them is cancelled. Returns what each form said: a message box's
    ''' title and text as "title: text", else its title.
    ''' </summary>
    Function Answer(click As Action, ParamArray answers As Action(Of Form)()) As List(Of String)
        Dim said As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim timer As New Timer With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    If open.Modal AndAlso open.Visible AndAlso seen.Add(open) Then
                        Dim message = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        said.Add(open.Text & If(message Is Nothing, "", ": " & CStr(message.GetValue(open))))
                        If said.Count <= answers.Length Then
                            answers(said.Count - 1)(open)
                        Else
                            open.DialogResult = DialogResult.Cancel
                        End If
                    End If
                Next
            End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        Return said
    End Function

    Function Answered(result As DialogResult) As Action(Of Form)
        Return Sub(dialog) dialog.DialogResult = result
    End Function

    ''' <summary>
    ''' The stamp on a white picture: the smallest box holding every pixel that is not white,
    ''' and its darkest pixel.
    ''' </summary>
    Function Stamp(picture As Image) As (Box As Rectangle, Darkest As Color)
        Dim bitmap = CType(picture, Bitmap)
        Dim box = Rectangle.Empty
        Dim darkest = Color.White
        For y = 0 To bitmap.Height - 1
            For x = 0 To bitmap.Width - 1
                Dim pixel = bitmap.GetPixel(x, y)
                If pixel.ToArgb() <> Color.White.ToArgb() Then
                    box = If(box.IsEmpty, New Rectangle(x, y, 1, 1), Rectangle.Union(box, New Rectangle(x, y, 1, 1)))
                    If CInt(pixel.R) + pixel.G + pixel.B < CInt(darkest.R) + darkest.G + darkest.B Then darkest = pixel
                End If
            Next
        Next
        Return (box, darkest)
    End Function
End Module
