''' <summary>
''' Opens a chosen file in a new imageViewer, with the file read whole into a MemoryStream and
''' Disable called before loading, and registers the program through clsSetupSage.Add3PrtyApp.
''' </summary>
Public Class Form1

    Private Sub OpenDocumentButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDocumentButton.Click
        If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim viewer = New imageViewer
            viewer.Disable()
            viewer.LoadImage(New IO.MemoryStream(IO.File.ReadAllBytes(OpenFileDialog1.FileName)))
            viewer.Show()
        End If
    End Sub

    Private Sub AddToSageButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddToSageButton.Click
        Dim SetupSage = New clsSetupSage
        ' The folder path is passed with a trailing backslash, and the executable by its file name
        ' alone.
        SetupSage.Add3PrtyApp(My.Application.Info.Title, My.Application.Info.DirectoryPath & "\", "", IO.Path.GetFileName(Application.ExecutablePath), "")
    End Sub
End Class
