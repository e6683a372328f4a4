Imports Xunit

''' <summary>
''' A new Form1 opens with 50% opacity, the default watermark text, RadioButton2 checked, and
''' Button3 showing the text box's font name, size 12 and red.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowOpensWithItsDefaults()
        Using form As New Form1()
            form.Show()
            Assert.Equal("Talreno - Bulk/Batch Image Watermark Software", form.Text)
            Assert.Equal("50%", form.cboOpacity.Text)
            Assert.Equal(ChrW(169) & " Company", form.txtWaterMark.Text)
            Assert.Equal(form.txtWaterMark.Font.Name & ", 12, Color [Red]", form.Button3.Text)
            Assert.True(form.RadioButton2.Checked)
        End Using
    End Sub
End Class
