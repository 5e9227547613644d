Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The listing-server stand-in over a new temp folder on a free loopback port.
''' </summary>
Public Class TestSite
    Implements IDisposable

    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly Address As String
    Private ReadOnly listener As HttpListener

    Public Sub New(Optional ByVal user As String = Nothing, Optional ByVal password As String = Nothing)
        Directory.CreateDirectory(Root)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        listener = ListingServer.Start(port, Root, user, password)
        Address = "http://127.0.0.1:" & port & "/"
    End Sub

    ''' <summary>Writes a file of random bytes under the served folder and returns its bytes.</summary>
    Public Function AddFile(ByVal name As String, ByVal size As Integer) As Byte()
        Dim bytes(size - 1) As Byte
        Dim rnd As New Random(size)
        rnd.NextBytes(bytes)
        Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Root, name)))
        File.WriteAllBytes(Path.Combine(Root, name), bytes)
        Return bytes
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
        Directory.Delete(Root, True)
    End Sub
End Class

''' <summary>
''' The main window, created and loaded as the start does, over an emptied Favorites and Recent
''' registry folder; Dispose closes it and puts back what the registry held before.
''' </summary>
Public Class MainWindow
    Implements IDisposable

    Private Const KeyPath As String = "SOFTWARE\EVRIZA\HTTP_File_Explorer\"
    Private ReadOnly saved As New Dictionary(Of String, Dictionary(Of String, Object))
    Public Form As HTTPTestForm2

    Public Sub New(Optional ByVal favorites() As String = Nothing, Optional ByVal recent() As String = Nothing)
        For Each folder As String In {"Favorites", "Recent"}
            saved(folder) = New Dictionary(Of String, Object)
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyPath & folder)
                For Each name As String In key.GetValueNames()
                    saved(folder)(name) = key.GetValue(name)
                    key.DeleteValue(name)
                Next
            End Using
        Next
        For Each fav As String In If(favorites, {})
            gFunctions.SetRegVal("Favorites", fav, fav)
        Next
        If recent IsNot Nothing Then
            For i As Integer = 0 To recent.Length - 1
                gFunctions.SetRegVal("Recent", (i + 1).ToString, recent(i))
            Next
        End If
        Form = New HTTPTestForm2
        Form.Show()
    End Sub

    ''' <summary>Types the address into New Address and presses Load.</summary>
    Public Sub Load(ByVal address As String)
        Form.naddr.Text = address
        UI.Handler(Form, "Button2_Click")
    End Sub

    Public Function Texts(ByVal list As ListView, Optional ByVal column As Integer = 0) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(column).Text).ToArray()
    End Function

    Public Function MenuTexts(ByVal menu As MenuItem) As String()
        Return menu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each owned As Form In Form.OwnedForms
            owned.Dispose()
        Next
        Form.Dispose()
        For Each folder As String In saved.Keys
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(KeyPath & folder)
                For Each name As String In key.GetValueNames()
                    key.DeleteValue(name)
                Next
                For Each pair As KeyValuePair(Of String, Object) In saved(folder)
                    key.SetValue(pair.Key, pair.Value)
                Next
            End Using
        Next
    End Sub
End Class

''' <summary>
''' Answers the modal windows that a handler opens, from a timer that runs inside their loop:
''' message boxes with Answer, a save dialog by typing SaveAs (Nothing cancels it), a folder
''' dialog with OK, and the program's own dialogs through OnForm. Captions keeps the title of each window answered.
''' </summary>
Public Class Dialogs
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public SaveAs As String
    Public OnForm As Action(Of Form)
    Private WithEvents timer As New Timer With {.Interval = 100}

    Public Sub New()
        timer.Start()
    End Sub

    Private Sub timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If Not f.Modal Then Continue For
            Captions.Add(f.Text)
            Select Case f.GetType().Name
                Case "MessageBoxForm"
                    f.DialogResult = Answer
                Case "DialogForm"
                    ' A folder dialog takes the folder it was set to; a save dialog the typed name.
                    Dim button As String = "OK"
                    If f.Text = "Save File As" Then
                        button = If(SaveAs Is Nothing, "Cancel", "Save")
                        If SaveAs IsNot Nothing Then
                            f.Controls.Cast(Of Control).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text <> "").Text = SaveAs
                        End If
                    End If
                    CType(f.Controls.Cast(Of Control).First(Function(c) c.Text = button), Button).PerformClick()
                Case Else
                    OnForm(f)
            End Select
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

Public Module UI

    ''' <summary>Calls one of a window's own event handlers by name, as its control would.</summary>
    Public Sub Handler(ByVal target As Object, ByVal name As String, Optional ByVal e As EventArgs = Nothing)
        Dim m As MethodInfo = target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        m.Invoke(target, New Object() {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Pumps window messages until the condition holds; fails after 30 seconds.</summary>
    Public Sub WaitFor(ByVal condition As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(30)
        While Not condition()
            Assert.True(Date.Now < limit, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

End Module
