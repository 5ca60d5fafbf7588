''' <summary>
''' Drives Form1 end to end: starting the built program twice under mono, opening the three-page
''' TifFile through the real open dialog, and pressing the add button against a real ini file under
''' the common application data folder. AnswerDialog answers the dialog a click opens, so it must be
''' armed before PerformClick. AddToSage saves and restores the ini file around each press.
''' </summary>
Public Class Form1Tests

    <Fact>
    Public Sub TheProgramStartsOnceAndASecondStartHandsOver()
        Dim exe = """" & GetType(Form1).Assembly.Location & """"
        Dim first = Process.Start("mono", exe)
        Try
            ' WaitForExit returning False means the first instance is still running after 5
            ' seconds; the second start must then end by itself within 20 seconds.
            Assert.False(first.WaitForExit(5000))
            Assert.True(Process.Start("mono", exe).WaitForExit(20000))
            Assert.False(first.HasExited)
        Finally
            first.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub OpenDocumentShowsThePagesWithoutTheTransactionButtons()
        Using form = New Form1
            form.Show()
            AnswerDialog(TifFile())
            form.OpenDocumentButton.PerformClick()
            Using viewer = Application.OpenForms.OfType(Of imageViewer)().Single()
                ' The label shows the page count of the three-page TifFile.
                Assert.Equal("/ 3", viewer.totalImages.Text)
                Assert.True(viewer.zoomInButton.Visible)
                Assert.False(viewer.historicalassigntoolbtn.Visible)
                Assert.False(viewer.ToolStripButton8.Visible)
                Assert.False(viewer.ToolStripButton9.Visible)
                Assert.False(viewer.ToolStripButton10.Visible)
                ' After LoadImage(Nothing), the three pages already loaded must still be there.
                viewer.LoadImage(Nothing)
                Assert.Equal(3, viewer.Viewer1.Images.Count)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Presses Add to Sage with Sage.ini holding lines, or with no Sage.ini for Nothing, and
    ''' returns its lines after, or Nothing; then puts back what was there before.
    ''' </summary>
    Private Function AddToSage(ByVal lines() As String) As String()
        Dim ini = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "Sage", "Accounts", "Sage.ini")
        ' The old file is kept as bytes so it can be put back exactly; Nothing means there was
        ' none, and Finally then leaves the file deleted.
        Dim before = If(File.Exists(ini), File.ReadAllBytes(ini), Nothing)
        Try
            File.Delete(ini)
            If lines IsNot Nothing Then
                Directory.CreateDirectory(Path.GetDirectoryName(ini))
                File.WriteAllLines(ini, lines)
            End If
            Using form = New Form1
                form.Show()
                form.AddToSageButton.PerformClick()
            End Using
            Return If(File.Exists(ini), File.ReadAllLines(ini), Nothing)
        Finally
            File.Delete(ini)
            If before IsNot Nothing Then File.WriteAllBytes(ini, before)
        End Try
    End Function

    <Fact>
    Public Sub AddToSageWritesTheNextAddinLineOnlyWhereSageIsInstalled()
        ' With no ini file, the press must not create one.
        Assert.Null(AddToSage(Nothing))
        Dim added = AddToSage({"[SFWAddIns]", "Addin1=A", "Addin2=B"})
        ' After Addin1 and Addin2, the new line is Addin3, at index 3 right after them, and ends
        ' with two commas.
        Assert.StartsWith("Addin3=", added(3))
        Assert.EndsWith(",,", added(3))
        ' Under its own header, before the section that follows.
        added = AddToSage({"[SFWAddIns]", "Addin1=A", "[Other]", "x=1"})
        Assert.StartsWith("Addin2=", added(2))
        Assert.Equal("[Other]", added(3))
        added = AddToSage({"[Other]"})
        ' With no SFWAddIns section, one is added below the existing line, at index 2, with Addin1
        ' directly under it.
        Assert.Equal("[SFWAddIns]", added(2))
        Assert.StartsWith("Addin1=", added(3))
    End Sub

End Class
