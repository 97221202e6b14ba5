Imports SimpleVideoToImageExtraction

''' <summary>
''' Covers the Options menu: the advanced-info panel, Escape-to-close and the About box.
''' </summary>
Public Class OptionsTests
    Inherits FormTest

    <Fact>
    Public Sub DisplayAdvancedInfoShowsTheReportWhichClearEmpties()
        ' Showing the advanced info makes the window taller, from 182 to 345 pixels, and clicking
        ' again shrinks it back.
        Form.tsMnuShowAdvancedInfo.PerformClick()
        Assert.Equal(New Drawing.Size(575, 345), Form.Size)
        Form.txtOutput.AppendText("Input #0")
        Form.tsMnuClearTextbox.PerformClick()
        Assert.Equal("", Form.txtOutput.Text)
        Form.tsMnuShowAdvancedInfo.PerformClick()
        Assert.Equal(New Drawing.Size(575, 182), Form.Size)
    End Sub

    <Fact>
    Public Sub EscapeClosesTheWindowOnlyWhileThatOptionIsOn()
        ' The option starts on, so this first click turns it off and saves that to the settings.
        Form.tsMnuCloseOnEscapeKey.PerformClick()
        Assert.False(Settings.escapeKeyToExitProgram)
        Form.btnExit.PerformClick()
        ' While the option is off, btnExit leaves the window open.
        Assert.True(Form.Visible)

        Form.tsMnuCloseOnEscapeKey.PerformClick()
        Assert.True(Settings.escapeKeyToExitProgram)
        Form.btnExit.PerformClick()
        Assert.False(Form.Visible)
    End Sub

    <Fact>
    Public Sub AboutProgramOpensOverTheWindowAndClosesAgain()
        ' The box is opened twice to check it can be opened again after it has been closed.
        For Each time In {1, 2}
            Form.tsMnuAboutProgram.PerformClick()
            Dim about = Application.OpenForms.OfType(Of frmAbout)().Single()
            ' The About box belongs to the main window, and exactly one is open at a time.
            Assert.Same(Form, about.Owner)
            Assert.Equal("Simple Video To Image Extraction Tool", about.lblProductName.Text)
            Assert.Equal("Version 1.0.0.0", about.lblVersion.Text)
            Assert.StartsWith("Extracts still images from a video", about.lblDescription.Text)
            about.btnOK.PerformClick()
            Pump(Function() Not Application.OpenForms.OfType(Of frmAbout)().Any())
        Next
    End Sub
End Class
