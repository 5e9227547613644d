Imports System.Net
Imports System.ComponentModel

''' <summary>
''' Downloads one file to localFile with the listing's credentials and closes itself when the
''' download ends. An empty localFile asks where to save first.
''' </summary>
Public Class FileDLForm

    Public localFile As String = ""
    Private m_Address As String
    Private WithEvents wc As WebClient

    Public Sub New(ByVal address As String, ByVal fileName As String, ByVal credcache As CredentialCache)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        m_Address = address
        Label1.Text = fileName
        SaveFileDialog1.FileName = fileName
        wc = New WebClient
        wc.Credentials = credcache

    End Sub

    Private Sub FileDLForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If localFile = "" Then
            If SaveFileDialog1.ShowDialog(Me) <> DialogResult.OK Then
                Me.Close()
                Exit Sub
            End If
            localFile = SaveFileDialog1.FileName
        End If
        ' The download runs in the background; its events come back on this window's thread.
        wc.DownloadFileAsync(New Uri(m_Address), localFile)
    End Sub

    Private Sub wc_DownloadProgressChanged(ByVal sender As Object, ByVal e As DownloadProgressChangedEventArgs) Handles wc.DownloadProgressChanged
        ProgressBar1.Value = e.ProgressPercentage
        Label2.Text = e.BytesReceived.ToString("#,##0") & " bytes received"
    End Sub

    Private Sub wc_DownloadFileCompleted(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs) Handles wc.DownloadFileCompleted
        If Not e.Cancelled AndAlso Not e.Error Is Nothing Then
            MsgBox("Error downloading " & m_Address & ":" & vbCrLf & e.Error.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error")
        End If
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub FileDLForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing the window by any means stops a download still running.
        wc.CancelAsync()
    End Sub

End Class
