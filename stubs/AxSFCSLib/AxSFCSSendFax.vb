' Stand-in for the fax software's send ActiveX control, which these machines lack. It keeps the
' recipients and documents it is given and writes them as one plain-text send-request file into
' the send-request folder (see AxSFCSEnv).
Public Class AxSFCSSendFax
    Inherits System.Windows.Forms.Control
    Implements System.ComponentModel.ISupportInitialize

    Private ReadOnly faxNumbers As New List(Of String)
    Private ReadOnly documents As New List(Of String)
    Private docParam As Integer

    Public Property OcxState As System.Windows.Forms.AxHost.State

    Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
    End Sub

    Public Sub ResetSendInfo()
        faxNumbers.Clear()
    End Sub

    ' The other recipient fields are taken as the control takes them, and not used here.
    Public Function AddSendInfo(ByVal faxNumber As String, ByVal ParamArray otherFields() As Object) As Integer
        faxNumbers.Add(faxNumber)
        Return 0
    End Function

    Public Sub ResetDocInfo()
        documents.Clear()
    End Sub

    Public Function AddDocInfo(ByVal fileName As String) As Integer
        documents.Add(fileName)
        Return 0
    End Function

    Public Sub SetDocInfoParam(ByVal value As Integer)
        docParam = value
    End Sub

    Public Function MakeSendMission(ByVal ParamArray options() As String) As Integer
        Dim folder As String = AxSFCSEnv.SendFolder()
        If Not Directory.Exists(folder) Then Return 1
        If faxNumbers.Count = 0 Then Return 101
        If faxNumbers.Exists(AddressOf String.IsNullOrEmpty) Then Return 103
        If documents.Count = 0 Then Return 104
        If documents.Exists(AddressOf String.IsNullOrEmpty) Then Return 105
        Dim lines As New List(Of String)
        For Each faxNumber As String In faxNumbers
            lines.Add("FAX=" & faxNumber)
        Next
        For Each document As String In documents
            lines.Add("DOC=" & document)
        Next
        lines.Add("PARAM=" & docParam)
        Dim requestFile As String
        Dim number As Integer = 0
        Do
            number += 1
            requestFile = Path.Combine(folder, "request" & number & ".txt")
        Loop While File.Exists(requestFile)
        File.WriteAllLines(requestFile, lines)
        Return 0
    End Function
End Class
