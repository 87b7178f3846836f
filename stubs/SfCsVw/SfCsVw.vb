' Stand-in for the fax software's viewer, which these machines lack. Started as
' SfCsVw.exe /T<title> <file>, it shows one window with that title that shows the file's path.
Module SfCsVw
    Sub Main(ByVal arguments() As String)
        Dim viewer As New System.Windows.Forms.Form()
        Dim fileLabel As New System.Windows.Forms.Label()
        fileLabel.Dock = System.Windows.Forms.DockStyle.Fill
        viewer.Controls.Add(fileLabel)
        For Each argument As String In arguments
            If argument.StartsWith("/T") Then viewer.Text = argument.Substring(2) Else fileLabel.Text = argument
        Next
        System.Windows.Forms.Application.Run(viewer)
    End Sub
End Module
