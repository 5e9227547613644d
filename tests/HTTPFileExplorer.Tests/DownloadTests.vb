''' <summary>
''' Download one file and download all files (shared/JOBS.md 9 and 10).
''' </summary>
Public Class DownloadTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new instance for each test, so every test gets its own empty, randomly named
    ''' save folder, and Dispose deletes it together with whatever was downloaded.
    ''' </summary>
    Private ReadOnly target As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(target)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(target, True)
    End Sub

    ''' <summary>Loads a site that asks for a login, so the downloads must use the listing's.</summary>
    Private Sub LoadWithLogin(ByVal site As TestSite, ByVal w As MainWindow)
        ' These are the user name and password that the login sites in this class are created
        ' with, so the listing, and with it the downloads, carry valid credentials.
        w.Form.TextBox2.Text = "ann"
        w.Form.TextBox4.Text = "secret"
        w.Load(site.Address)
    End Sub

    Private Function OpenDownloadAll(ByVal w As MainWindow) As MultipleDLForm
        ' The handler opens a MultipleDLForm owned by the main window; Single fails if none or
        ' more than one is open.
        UI.Handler(w.Form, "MenuItem10_Click")
        Dim frm As MultipleDLForm = w.Form.OwnedForms.OfType(Of MultipleDLForm).Single()
        ' The folder that the first tick's folder dialog answers with.
        frm.FolderBrowserDialog1.SelectedPath = target
        Return frm
    End Function

    <Fact>
    Public Sub DoubleClickAFileSavesItWhereTheDialogPoints()
        Using site As New TestSite("ann", "secret"), w As New MainWindow, d As New Dialogs
            Dim served() As Byte = site.AddFile("report.pdf", 300000)
            LoadWithLogin(site, w)
            w.Form.ListView1.Items(0).Selected = True
            ' A cancelled save dialog closes the window and downloads nothing.
            UI.Handler(w.Form, "ListView1_ItemActivate")
            ' The save dialog opens from FileDLForm's Shown handler; SaveAs is Nothing, so Dialogs
            ' cancels it, and the form closes itself before starting any download.
            UI.WaitFor(Function() w.Form.OwnedForms.Length = 0)
            Assert.Equal({"Save File As"}, d.Captions)
            Assert.Empty(Directory.GetFiles(target))

            d.SaveAs = Path.Combine(target, "saved.pdf")
            ' This time Dialogs types the path and clicks Save; FileDLForm downloads with the
            ' listing's credential cache and closes when DownloadFileCompleted fires.
            UI.Handler(w.Form, "ListView1_ItemActivate")
            UI.WaitFor(Function() w.Form.OwnedForms.Length = 0)
            Assert.Equal(served, File.ReadAllBytes(d.SaveAs))
        End Using
    End Sub

    <Fact>
    Public Sub AFailedDownloadSaysWhyAndCloses()
        Using site As New TestSite, w As New MainWindow, d As New Dialogs
            site.AddFile("gone.txt", 10)
            w.Load(site.Address)
            ' Deleting the file after the listing keeps its row in the list while the server now
            ' answers 404.
            File.Delete(Path.Combine(site.Root, "gone.txt"))
            d.SaveAs = Path.Combine(target, "gone.txt")
            w.Form.ListView1.Items(0).Selected = True
            UI.Handler(w.Form, "ListView1_ItemActivate")
            UI.WaitFor(Function() w.Form.OwnedForms.Length = 0)
            ' DownloadFileCompleted shows a box titled "Error" for a download that failed without
            ' being cancelled, and then closes the window.
            Assert.Equal({"Save File As", "Error"}, d.Captions)
        End Using
    End Sub

    <Fact>
    Public Sub DownloadAllSavesTheListedFilesAndAsksBeforeOverwriting()
        Using site As New TestSite("ann", "secret"), w As New MainWindow, d As New Dialogs
            Dim a() As Byte = site.AddFile("a.txt", 100)
            Dim b() As Byte = site.AddFile("b.bin", 70000)
            site.AddFile("c.dat", 5)
            site.AddFile("skip.log", 5)
            ' c.dat already exists in the save folder with different content, which is what
            ' triggers the overwrite question.
            File.WriteAllText(Path.Combine(target, "c.dat"), "mine")
            LoadWithLogin(site, w)
            ' Only the files that pass the filter are queued.
            w.Form.filterName.Text = "."
            ' Every listed name contains ".", so the name filter passes all four files, and the
            ' type words pass txt, bin and dat but drop skip.log.
            w.Form.filterType.Text = "txt bin dat"
            ' Answering No keeps the existing c.dat, so it still reads "mine" at the end.
            d.Answer = DialogResult.No
            OpenDownloadAll(w)
            UI.WaitFor(Function() w.Form.OwnedForms.Length = 0)
            ' One folder dialog and exactly one overwrite question, because c.dat is the only file
            ' already in the save folder.
            Assert.Equal({"Browse For Folder", "Overwrite File?"}, d.Captions)
            Assert.Equal(a, File.ReadAllBytes(Path.Combine(target, "a.txt")))
            Assert.Equal(b, File.ReadAllBytes(Path.Combine(target, "b.bin")))
            Assert.Equal("mine", File.ReadAllText(Path.Combine(target, "c.dat")))
            Assert.False(File.Exists(Path.Combine(target, "skip.log")))
        End Using
    End Sub

    <Fact>
    Public Sub PauseRemoveAndStartSelectedDriveTheQueue()
        Using site As New TestSite, w As New MainWindow, d As New Dialogs
            For Each name As String In {"1.txt", "2.txt", "3.txt", "4.txt"}
                site.AddFile(name, 10)
            Next
            w.Load(site.Address)
            ' The queue follows the listing's order, so names(i) is the entry at ListBox1 index i.
            Dim names() As String = w.Texts(w.Form.ListView1)
            Dim frm As MultipleDLForm = OpenDownloadAll(w)
            ' The first tick sets the folder and starts the first file; then pause.
            UI.WaitFor(Function() frm.TextBox1.Text.EndsWith("\"))
            ' Button4 toggles between pausing and resuming, and its caption names the next action.
            UI.Handler(frm, "Button4_Click")
            Assert.Equal("Resume", frm.Button4.Text)
            frm.ListBox1.SelectedIndex = 2
            UI.Handler(frm, "Button3_Click")
            Assert.EndsWith(": Skipped", CStr(frm.ListBox1.Items(2)))
            frm.ListBox1.SelectedIndex = 1
            UI.Handler(frm, "Button1_Click")
            ' Starting entry 1 while the queue is paused downloads it at once, and it reads Done
            ' right after the click.
            Assert.EndsWith(": Done", CStr(frm.ListBox1.Items(1)))
            UI.Handler(frm, "Button4_Click")
            Assert.Equal("Pause", frm.Button4.Text)
            ' Resuming leaves only entry 3 to download, after which the window closes itself.
            UI.WaitFor(Function() w.Form.OwnedForms.Length = 0)
            ' Entries 0, 1 and 3 are saved but the skipped entry 2 is not; both sides are sorted
            ' before they are compared.
            Assert.Equal({names(0), names(1), names(3)}.OrderBy(Function(s) s), Directory.GetFiles(target).Select(AddressOf Path.GetFileName).OrderBy(Function(s) s))
        End Using
    End Sub

End Class
