' Downloads the rows of HTTPFiles one after another, so the caller must set HTTPFiles, HTTPPath
' and CredCache before showing the form. Each list box line holds a file name, its size and a
' status after the last colon, and GetFLStatus and SetFLStatus read and rewrite that status, so
' the list itself is the queue. On each Timer1 tick the form asks for a target folder if none is
' set and counts the queued lines. When no download window in dFrm is open, the tick starts the
' first queued line through StartDL, and it closes the form once nothing is queued.
Imports System.IO
Imports System.Security
Imports System.Security.Permissions
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.Environment
Imports System.Net
Imports system.Web
Imports System.Reflection.Module
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Data


Public Class MultipleDLForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub MultipleDLForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lcv As Integer
        For lcv = 0 To HTTPFiles.Count - 1
            ' Item(0) is shown as the file name and Item(2) as the size. Every line starts as
            ' Queued, the status the tick looks for.
            ListBox1.Items.Add(HTTPFiles.Item(lcv).Item(0) & "  <" & HTTPFiles.Item(lcv).Item(2) & "B> : Queued")
        Next
        Timer1.Enabled = True
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Timer1.Enabled = False
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closing is refused while Timer1 runs, which is why Button2 turns the timer off before it
    ''' calls Close.
    ''' </summary>
    Private Sub MultipleDLForm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If Timer1.Enabled Then
            e.Cancel = True
            MsgBox("Please click ""Stop Downloading"" to close this window.", MsgBoxStyle.Information, "Try Again.")
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Timer1.Enabled = Not (Timer1.Enabled)
        If Timer1.Enabled Then
            Button4.Text = "Pause"
        Else
            Button4.Text = "Resume"
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer stays off for the whole tick, so the dialogs below cannot re-enter it. It is
        ' switched back on only at the end, so an early exit such as cancelling the folder dialog
        ' leaves the queue paused.
        Timer1.Enabled = False
        If Not (Me.Visible) Then Exit Sub
        If TextBox1.Text = "" Then
            If FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                TextBox1.Text = FolderBrowserDialog1.SelectedPath
            End If
            If TextBox1.Text = "" Then
                Exit Sub
            End If
            ' Chr(92) is the backslash. Trimming and then appending it leaves exactly one trailing
            ' separator, so file names can be joined directly.
            TextBox1.Text = TextBox1.Text.TrimEnd(Chr(92)) & Chr(92)
        End If
        Dim QueuedCount As Integer, StartupIndex As Integer, DoneCount As Integer
        Dim lcv As Integer
        Dim StatusText As String
        QueuedCount = 0
        DoneCount = 0
        StatusText = ""
        For Each mystr As Object In ListBox1.Items
            If CStr(mystr).LastIndexOf(":") > -1 Then
                StatusText = CStr(mystr).Substring(CStr(mystr).LastIndexOf(":"))
                StatusText = StatusText.Replace(":", "")
                StatusText = StatusText.TrimStart
                If StatusText.ToLower = "queued" Then
                    QueuedCount += 1
                Else
                    DoneCount += 1
                End If
            End If
        Next

        StartupIndex = -1
        If QueuedCount > 0 Then
            ' A disposed form means the running download window was closed, so the next queued
            ' line may start. Otherwise the tick waits.
            If Not (dFrm Is Nothing) AndAlso dFrm.IsDisposed Then
                dFrm = Nothing
            End If
            If dFrm Is Nothing Then
                For lcv = 0 To ListBox1.Items.Count - 1
                    ' A line counts as queued only if its last "queued" comes after its last
                    ' colon, that is, in the status part. For example, "queued.txt <10B> : Done"
                    ' is not picked.
                    If CStr(ListBox1.Items.Item(lcv)).ToLower.LastIndexOf("queued") > CStr(ListBox1.Items.Item(lcv)).ToLower.LastIndexOf(":") Then
                        StartupIndex = lcv
                        Exit For
                    End If
                Next
                SetFLStatus(StartupIndex, "Starting")
                StartDL(StartupIndex)
            End If
        Else
            Me.Close()
            Exit Sub
        End If
        Timer1.Enabled = True
    End Sub

    Private Sub StartDL(ByVal listBoxIndex As Integer)
        If listBoxIndex > -1 Then
            If GetFLStatus(listBoxIndex) = "starting" Then
                If CStr(ListBox1.Items.Item(listBoxIndex)).LastIndexOf("<") > -1 Then
                    Dim FL As String
                    ' The name is the text before the last "<", trimmed, so "a.txt  <120B> :
                    ' Starting" gives "a.txt".
                    FL = CStr(ListBox1.Items.Item(listBoxIndex)).Substring(0, CStr(ListBox1.Items.Item(listBoxIndex)).LastIndexOf("<"))
                    FL = FL.Replace("<", "")
                    FL = FL.Trim
                    ' A name that resolves outside the chosen folder, for example through ".."
                    ' parts, is marked Skipped and not downloaded.
                    If Not IsInDownloadFolder(TextBox1.Text & FL) Then
                        SetFLStatus(listBoxIndex, "Skipped")
                        Exit Sub
                    End If
                    If File.Exists(TextBox1.Text & FL) Then
                        If MsgBox("Do you want to overwrite the file: " & vbCrLf & TextBox1.Text & FL, MsgBoxStyle.YesNo, "Overwrite File?") <> MsgBoxResult.Yes Then
                            SetFLStatus(listBoxIndex, "Skipped")
                            Exit Sub
                        End If
                    End If
                    ' Only the first window is kept in dFrm. Later windows started through Button1
                    ' are not tracked, so the timer waits on dFrm alone.
                    If dFrm Is Nothing Then
                        dFrm = New FileDLForm(HTTPPath & FL, FL, CredCache)
                        dFrm.localFile = TextBox1.Text & FL
                        dFrm.Owner = Me.Owner
                        dFrm.Show()
                    Else
                        Dim xForm As New FileDLForm(HTTPPath & FL, FL, CredCache)
                        xForm.localFile = TextBox1.Text & FL
                        xForm.Owner = Me.Owner
                        xForm.Show()
                    End If
                End If
                ' The line is marked Done as soon as its window opens, not when the download
                ' finishes.
                SetFLStatus(listBoxIndex, "Done")
                ListBox1.SelectedIndex = listBoxIndex
            End If
        End If
    End Sub

    Private Function IsInDownloadFolder(ByVal localPath As String) As Boolean
        Try
            ' GetFullPath normalises both paths, and the added separator stops a sibling folder
            ' such as C:\Data2 from matching C:\Data. Any path error counts as outside.
            Dim baseDir As String = Path.GetFullPath(TextBox1.Text)
            If Not baseDir.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                baseDir &= Path.DirectorySeparatorChar
            End If
            Return Path.GetFullPath(localPath).StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
        Catch ex As Exception
            Return False
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListBox1.SelectedIndex >= 0 Then
            ' The selected line starts at once, even while another download runs, unless it is
            ' already Done. This way Skipped lines can be restarted.
            If GetFLStatus(ListBox1.SelectedIndex) <> "done" Then
                SetFLStatus(ListBox1.SelectedIndex, "Starting")
                StartDL(ListBox1.SelectedIndex)
            End If
        End If
    End Sub

    Private Function GetFLStatus(ByVal LIndex As Integer)
        Dim tStatus As String
        tStatus = CStr(ListBox1.Items.Item(LIndex))
        If tStatus.LastIndexOf(":") > -1 Then
            tStatus = tStatus.Substring(tStatus.LastIndexOf(":"))
            tStatus = tStatus.Replace(":", "").Trim.ToLower
        Else
            tStatus = "unknown"
        End If
        Return tStatus
    End Function

    Private Sub SetFLStatus(ByVal LIndex As Integer, ByVal NewStatus As String)
        Dim tStatus As String
        tStatus = CStr(ListBox1.Items.Item(LIndex))
        If tStatus.LastIndexOf(":") > -1 Then
            tStatus = tStatus.Substring(0, tStatus.LastIndexOf(":"))
            ' Colons in the file name are kept; the status is read after the last colon.
            tStatus = tStatus.Trim
        End If
        ' Colons are removed from the new status so that the last colon stays the separator
        ' GetFLStatus reads.
        tStatus = tStatus & " : " & NewStatus.Replace(":", "")
        ListBox1.Items.Item(LIndex) = tStatus
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ListBox1.SelectedIndex >= 0 Then
            If GetFLStatus(ListBox1.SelectedIndex) <> "done" Then
                SetFLStatus(ListBox1.SelectedIndex, "Skipped")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the download window the timer started, which keeps timer-driven downloads to one at a
    ''' time.
    ''' </summary>
    Private dFrm As FileDLForm
    Private DLPath As String
    Public HTTPPath As String
    Public HTTPFiles As DataView
    Public CredCache As CredentialCache
End Class
