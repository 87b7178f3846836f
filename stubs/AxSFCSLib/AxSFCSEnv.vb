' Stand-in for the fax software's environment ActiveX control, which these machines lack.
' The environment variable SFCS_FOLDER names the fax software's folder; inside it, Send is the
' send-request folder and a file named running means that the fax service runs.
Public Class AxSFCSEnv
    Inherits System.Windows.Forms.Control
    Implements System.ComponentModel.ISupportInitialize

    Public Property OcxState As System.Windows.Forms.AxHost.State

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Friend Shared Function SfcsFolder() As String
        Return Environment.GetEnvironmentVariable("SFCS_FOLDER") & ""
    End Function

    Friend Shared Function SendFolder() As String
        Return Path.Combine(SfcsFolder(), "Send")
    End Function

    Public Function CheckInstall() As Integer
        Return If(Directory.Exists(SfcsFolder()), 0, 1)
    End Function

    ' Only folder 0, the send-request folder, is known here.
    Public Function CheckSubFolder(ByVal folderNumber As Integer) As Integer
        Return If(folderNumber = 0 AndAlso Directory.Exists(SendFolder()), 0, 1)
    End Function

    Public Function CheckServiceStatus() As Integer
        Return If(File.Exists(Path.Combine(SfcsFolder(), "running")), 1, 0)
    End Function

    Public Function GetSfcsFolder(ByRef folder As String) As Integer
        folder = SfcsFolder()
        Return 0
    End Function
End Class
