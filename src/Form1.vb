' A Windows Forms tool that lists the image files of a chosen folder, shows one at a time with a
' text stamp drawn on it, and can save a stamped copy of every listed file into a subfolder.
' Choosing a folder fills ListBox1 and selects its first entry, and selecting an entry loads that
' file into picContainer. Every style change calls DrawWatermark: position, opacity, font and
' colour, or Enter in the text box. Each successful call reloads the current file from disk before
' drawing, so stamps do not pile up as settings change. CurrentFile, thepathsource, myFont,
' myWatermarkColor and errorfiles carry state between the handlers, and the batch in Button2_Click
' reads errorfiles to tell whether a stamp succeeded.
Imports System.Drawing.Imaging
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Full path of the picture being shown. It stays empty until a file is chosen, and while it is
    ''' empty DrawWatermark stamps the first ImageList1 picture instead.
    ''' </summary>
    Dim CurrentFile As String

    ''' <summary>
    ''' Last image loaded by a selection handler. It becomes picContainer.Image and is disposed when
    ''' the next image replaces it.
    ''' </summary>
    Dim img As Image
    Dim myImageCodecInfo As ImageCodecInfo
    Dim myEncoder As System.Drawing.Imaging.Encoder
    Dim myEncoderParameter As EncoderParameter
    Dim myEncoderParameters As EncoderParameters
    ''' <summary>
    ''' Stamp colour. Only its RGB part reaches the drawing, because DrawWatermark pairs it with the
    ''' alpha picked from cboOpacity.
    ''' </summary>
    Dim myWatermarkColor As Color
    ''' <summary>
    ''' Stamp font. It starts as the text box font and is replaced from the font dialog in
    ''' Button3_Click.
    ''' </summary>
    Dim myFont As Font

    ''' <summary>
    ''' Folder chosen by the user. List entries hold bare file names, so every load joins them onto
    ''' this path.
    ''' </summary>
    Dim thepathsource As String
    ''' <summary>
    ''' Count of files that failed to stamp or save. DrawWatermark's error handler adds one, and
    ''' Button2_Click resets it before and after a batch.
    ''' </summary>
    Dim errorfiles As Double

    Public Sub New()
        InitializeComponent()
        myWatermarkColor = Color.Red
        ' Index 2 is "50%". The change event fires now, but DrawWatermark exits because the
        ' form is not yet visible.
        cboOpacity.SelectedIndex = 2
        txtWaterMark.Text = Char.ConvertFromUtf32(169) & " Company"
        myFont = txtWaterMark.Font
        ' The caption shows the current style, e.g. a 12-point Arial in red reads "Arial, 12,
        ' Color [Red]".
        Button3.Text = myFont.Name & ", " & myFont.Size.ToString() & ", " & myWatermarkColor.ToString()
    End Sub

    Private Sub OpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            thepathsource = FolderBrowserDialog1.SelectedPath
            ListBox1.Items.Clear()
            Dim di As New IO.DirectoryInfo(thepathsource)
            ' The extension checks below are case-sensitive, so only all-lower or all-upper
            ' extensions are listed: "a.JPG" is kept but "a.Jpg" is skipped. Only files directly
            ' in the folder are listed, not those in subfolders.
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If fi.Name.EndsWith(".jpg") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".jpeg") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".bmp") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".png") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".JPG") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".JPEG") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".BMP") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".PNG") Then
                    ListBox1.Items.Add(fi.Name)
                End If
            Next
        End If

        ' This also runs when the dialog was cancelled, so the existing list is reselected from
        ' its first entry. After Items.Clear the selection is -1, so setting index 0 raises
        ' ListBox1_SelectedIndexChanged, which loads and stamps the file; the steps below then
        ' load it again and stamp a fresh copy.
        If (ListBox1.Items.Count > 0) Then
            ListBox1.SelectedIndex = 0
            Try
                CurrentFile = Path.Combine(thepathsource, ListBox1.Text)
                img = Image.FromFile(CurrentFile, True)
                ' The old image is disposed before it is replaced, releasing its GDI+ resources. A
                ' load failure leaves the previous picture in place and skips the stamp.
                picContainer.Image.Dispose()
                picContainer.Image = img
            Catch ex As Exception
                MessageBox.Show(ex.Message, "File Open Error")
                Exit Sub
            End Try

            DrawWatermark()
        End If
    End Sub

    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DrawWatermark()

    End Sub

    ''' <summary>
    ''' Redraws the stamp on a fresh copy of the current picture. It returns 0 on success. Any error
    ''' after the On Error line jumps to errorhandler, which adds one to errorfiles and returns
    ''' Nothing; this is how Button2_Click detects a failed stamp.
    ''' </summary>
    Public Function DrawWatermark()
        ' Calls made while the form is hidden return silently. Once the form is shown, an empty
        ' list gets a warning instead.
        If Me.Visible = True Then
            If ListBox1.Items.Count < 1 Then
                MsgBox("First browse to select your Picture folder.", MsgBoxStyle.Critical)
                Exit Function
            End If
        Else
            Exit Function
        End If


        ' An empty stamp text leaves the picture as it is, without reloading it.
        If (txtWaterMark.Text = "") Then
            Exit Function
        End If
        ' Errors past this point are not shown to the user; they only raise errorfiles.
        On Error GoTo errorhandler

        Dim itop As Integer
        Dim ileft As Integer

        Dim mystring As String
        Dim myGraphics As Graphics
        Dim myBrush As Brush
        Dim alph As Integer
        Dim opacity As String

        mystring = txtWaterMark.Text & " - Talreno.example"

        ' Reloading from disk discards the previous stamp, so changing the position, opacity or
        ' font shows only one stamp.
        If CurrentFile = "" Then
            picContainer.Image = ImageList1.Images.Item(0)
        Else
            Dim objBitmap As Bitmap
            objBitmap = System.Drawing.Bitmap.FromFile(CurrentFile)
            picContainer.Image.Dispose()
            picContainer.Image = objBitmap

        End If
        alph = 0

        ' Each percentage maps to that share of 255, e.g. 75% gives 191 and 10% gives 25. Any
        ' other text, including an empty box, gets 127, the same as 50%.
        opacity = Me.cboOpacity.Text
        Select Case (opacity)
            Case "100%"
                alph = 255
            Case "75%"
                alph = 191
            Case "50%"
                alph = 127
            Case "25%"
                alph = 64
            Case "10%"
                alph = 25
            Case Else
                alph = 127
        End Select

        ' Graphics.FromImage throws for images with an indexed pixel format. Such files go to
        ' errorhandler and are counted rather than stamped.
        myGraphics = Graphics.FromImage(picContainer.Image)
        ' Color.FromArgb keeps the RGB of myWatermarkColor and replaces its alpha, so red at 25%
        ' becomes (64, 255, 0, 0).
        myBrush = New SolidBrush(Color.FromArgb(alph, myWatermarkColor))
        Dim myStringSize As SizeF

        ' The measured size sets the column. Left is a fixed 20 px margin, middle is (image width
        ' - text width) / 2, and right is width - text width - 20. For an 800 px image and 200 px
        ' text that gives 20, 300 and 580. Text wider than the image gives a negative x and is cut
        ' off at the left edge.
        myStringSize = myGraphics.MeasureString(mystring, myFont)

        'Top Left
        If (RadioButton1.Checked = True) Then
            ileft = 20
        End If

        'Top Middle
        If (RadioButton2.Checked = True) Then
            ileft = Convert.ToInt32((picContainer.Image.Width - myStringSize.Width) / 2)
        End If

        'Top Right
        If (RadioButton3.Checked = True) Then
            ileft = Convert.ToInt32(picContainer.Image.Width - myStringSize.Width - 20)
        End If

        'Middle Left
        If (RadioButton4.Checked = True) Then
            ileft = 20
        End If

        'Middle Middle
        If (RadioButton5.Checked = True) Then
            ileft = Convert.ToInt32((picContainer.Image.Width - myStringSize.Width) / 2)
        End If

        'Middle Right
        If (RadioButton6.Checked = True) Then
            ileft = Convert.ToInt32(picContainer.Image.Width - myStringSize.Width - 20)
        End If

        'Bottom Left
        If (RadioButton7.Checked = True) Then
            ileft = 20
        End If

        'Bottom Middle
        If (RadioButton8.Checked = True) Then
            ileft = Convert.ToInt32((picContainer.Image.Width - myStringSize.Width) / 2)
        End If
        'Bottom Right
        If (RadioButton9.Checked = True) Then
            ileft = Convert.ToInt32(picContainer.Image.Width - myStringSize.Width - 20)
        End If

        ' Top-row y uses picContainer.Top, the control's position on the form, not the image: with
        ' Top 30 and a text height of 20, y = 25. If no option is checked, none of these blocks
        ' runs and the reloaded picture stays unstamped.
        If (RadioButton1.Checked = True) Then 'Top Left
            itop = Convert.ToInt32((picContainer.Top + myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton2.Checked = True) Then 'Top Middle
            itop = Convert.ToInt32((picContainer.Top + myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton3.Checked = True) Then 'Top Right
            itop = Convert.ToInt32((picContainer.Top + myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton4.Checked = True) Then 'Middle Left
            ' The text is centred vertically. For example, a 600 px image with 20 px text gives
            ' y = 290.
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton5.Checked = True) Then 'Middle Middle
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton6.Checked = True) Then 'Middle Right
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height) / 2)
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton7.Checked = True) Then 'Bottom Left
            ' The bottom row ends the measured text box at the image's lower edge, so a 600 px
            ' image with 20 px text gives y = 580.
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height))
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton8.Checked = True) Then 'Bottom Middle
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height))
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        If (RadioButton9.Checked = True) Then 'Bottom right
            itop = Convert.ToInt32((picContainer.Image.Height - myStringSize.Height))
            myGraphics.DrawString(mystring, myFont, myBrush, New Point(ileft, itop))
        End If
        myBrush.Dispose()
        myGraphics.Dispose()
        ' Returning here keeps the success path from falling through into errorhandler and
        ' counting a failure.
        Return (0)
errorhandler:
        ' Execution falls off the end here, so the function returns Nothing.
        errorfiles = errorfiles + 1
    End Function

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub picContainer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub optTop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

        DrawWatermark()

    End Sub

    ''' <summary>
    ''' Each of the nine position handlers just redraws. Every call reloads the picture, so a second
    ''' call for one change, such as from the button being unchecked, still leaves a single stamp.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        DrawWatermark()
    End Sub

    ''' <summary>
    ''' This also runs when code sets SelectedIndex, as in the folder handlers and the batch loop.
    ''' An empty list is ignored.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If (ListBox1.Items.Count < 1) Then
            Exit Sub
        End If
        Try
            CurrentFile = Path.Combine(thepathsource, ListBox1.Text)
            img = Image.FromFile(CurrentFile, True)
            picContainer.Image.Dispose()
            picContainer.Image = img
        Catch ex As Exception
            MessageBox.Show(ex.Message, "File Open Error")
            Exit Sub
        End Try
        DrawWatermark()
    End Sub

    ''' <summary>
    ''' Lets the user pick the font and colour together. On acceptance it updates the shared style
    ''' fields and the caption, then redraws.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        FontDialog1.ShowColor = True

        ' The dialog is seeded from the stamp's own font and colour, so it opens with the last
        ' choice.
        FontDialog1.Font = myFont
        FontDialog1.Color = myWatermarkColor

        ' Any result other than Cancel is taken as acceptance.
        If (FontDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel) Then
            myFont = FontDialog1.Font
            myWatermarkColor = FontDialog1.Color
            Button3.Text = myFont.Name & ", " & myFont.Size.ToString() & ", " & myWatermarkColor.ToString()
            ' The chosen colour is mirrored to the textbox.
            txtWaterMark.ForeColor = FontDialog1.Color
            DrawWatermark()
        End If

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub RadioButton9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton9.CheckedChanged
        DrawWatermark()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        errorfiles = 0
        ' An empty list ends the batch without any message.
        If (ListBox1.Items.Count <= 0) Then
            'If no lists - ignore
            Exit Sub
        End If
        ProgressBar1.Minimum = 0
        ' Maximum is the file count, and the loop sets Value to 1, 2 and so on up to that count.
        ProgressBar1.Maximum = ListBox1.Items.Count

        Dim i As Double = 0
        Dim WatermarkDirectory As String
        ' Output goes to a fixed subfolder of the source folder, and each file keeps its own name.
        ' Because the listing skips subfolders, these copies are never listed as inputs.
        WatermarkDirectory = Path.Combine(thepathsource, "myButterfly-watermarked-images")

        Try
            ' CreateDirectory does nothing if the folder already exists, so only a real failure
            ' reaches the message.
            System.IO.Directory.CreateDirectory(WatermarkDirectory)
        Catch
            MsgBox("Error creating Directoty: " & WatermarkDirectory)
            Exit Sub
        End Try

        ' Application.DoEvents in the loop lets the form handle input. These controls are disabled
        ' so the user cannot change the selection or style, or start a second batch, mid-run.
        GroupBox2.Enabled = False
        GroupBox3.Enabled = False
        ListBox1.Enabled = False
        Button3.Enabled = False
        Button2.Enabled = False

        While (i < ListBox1.Items.Count)
            ' Setting SelectedIndex raises ListBox1_SelectedIndexChanged, which already loads
            ' and stamps this file. The steps below do it once more, and the fresh reload
            ' keeps it to a single stamp. errorfiles is put back after the selection, so a
            ' failing file is counted once, by the steps below.
            Dim errorfilesBefore As Double = errorfiles
            ListBox1.SelectedIndex = i
            errorfiles = errorfilesBefore
            Try
                CurrentFile = Path.Combine(thepathsource, ListBox1.Text)
                img = Image.FromFile(CurrentFile, True)
                picContainer.Image.Dispose()
                picContainer.Image = img
                ' A failure inside this call is counted in errorfiles and raises no exception
                ' here, so the unmarked picture is not saved. Only load or save failures reach
                ' the Catch.
                Call DrawWatermark()
                ' The picture is saved only when DrawWatermark left errorfiles unchanged, which
                ' means the stamp was drawn.
                If errorfiles = errorfilesBefore Then picContainer.Image.Save(Path.Combine(WatermarkDirectory, ListBox1.Text))
                Application.DoEvents()
            Catch
                MsgBox("Error in File: " & ListBox1.Text)
                errorfiles = errorfiles + 1
            End Try

            ' The value is set after the increment, so the bar is full when the label shows
            ' Count.
            i = i + 1
            ProgressBar1.Value = i
            ' After the third of ten files, for example, the label reads "Processing 3 of 10
            ' Items."
            ToolStripStatusLabel1.Text = "Processing " & CStr(i) & " of " & CStr(ListBox1.Items.Count) & " Items."
            Application.DoEvents()
        End While
        ' The skip count includes stamp failures as well as load or save failures.
        If (errorfiles > 0) Then
            MsgBox("Skipped " & CStr(errorfiles) & " Error Files!. Rest all are Watermarked and kept in the directory: " & WatermarkDirectory)
        Else
            MsgBox("DONE! All Images saved in Directory: " & WatermarkDirectory)
        End If
        ' Interactive previews that fail also raise errorfiles, so it is cleared when the batch
        ' ends.
        errorfiles = 0
        GroupBox2.Enabled = True
        GroupBox3.Enabled = True
        ListBox1.Enabled = True
        Button3.Enabled = True
        Button2.Enabled = True
    End Sub

    Private Sub StatusStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)

    End Sub

    Private Sub FileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cboOpacity_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpacity.SelectedIndexChanged
        DrawWatermark()
    End Sub

    Private Sub MenuStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs)
    End Sub

    Private Sub picContainer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picContainer.Click
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Same steps as OpenToolStripMenuItem_Click: choose a folder, list its images, then select and
    ''' stamp the first one.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If (FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            thepathsource = FolderBrowserDialog1.SelectedPath
            ListBox1.Items.Clear()
            Dim di As New IO.DirectoryInfo(thepathsource)
            Dim aryFi As IO.FileInfo() = di.GetFiles("*.*")
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If fi.Name.EndsWith(".jpg") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".jpeg") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".bmp") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".png") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".JPG") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".JPEG") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".BMP") Then
                    ListBox1.Items.Add(fi.Name)
                ElseIf fi.Name.EndsWith(".PNG") Then
                    ListBox1.Items.Add(fi.Name)
                End If
            Next
        End If

        If (ListBox1.Items.Count > 0) Then
            ListBox1.SelectedIndex = 0
            Try
                CurrentFile = Path.Combine(thepathsource, ListBox1.Text)
                img = Image.FromFile(CurrentFile, True)
                picContainer.Image.Dispose()
                picContainer.Image = img
            Catch ex As Exception
                MessageBox.Show(ex.Message, "File Open Error")
                Exit Sub
            End Try
            DrawWatermark()
        End If
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Typing does not redraw, because txtWaterMark_TextChanged is empty; pressing Enter applies
    ''' the new text.
    ''' </summary>
    Private Sub txtWaterMark_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtWaterMark.KeyDown
        If e.KeyCode = Keys.Enter Then
            DrawWatermark()
        End If
    End Sub

    Private Sub txtWaterMark_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWaterMark.TextChanged

    End Sub
End Class
