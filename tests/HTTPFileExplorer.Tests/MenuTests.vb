''' <summary>
''' Favorites, recent sites, clipboard, About and Exit (shared/JOBS.md 11 to 15).
''' </summary>
Public Class MenuTests

    <Fact>
    Public Sub FavoritesAddOpenAndOrganize()
        Using site As New TestSite, w As New MainWindow, d As New Dialogs
            site.AddFile("sub/a.txt", 1)
            ' The address without its slash is redirected, so the favorite is saved as "sub/".
            w.Load(site.Address & "sub")
            ' The first Favorites entry adds the current address.
            w.Form.MenuItem14.MenuItems(0).PerformClick()
            w.Load(site.Address)
            UI.Handler(w.Form, "MenuItem17_Click")
            Dim sub1 As String = site.Address & "sub/"
            ' MenuItem17_Click adds the root as a second favorite; the entries after the three
            ' fixed ones are sorted before comparing.
            Assert.Equal({site.Address, sub1}, w.MenuTexts(w.Form.MenuItem14).Skip(3).OrderBy(Function(s) s))

            w.Form.MenuItem14.MenuItems.Cast(Of MenuItem).First(Function(m) m.Text = sub1).PerformClick()
            Assert.Equal(sub1, w.Form.cAddr.Text)
            Assert.Equal({"a.txt"}, w.Texts(w.Form.ListView1))

            Dim seen As New List(Of String)
            ' Dialogs calls this from its timer while Organize Favorites runs its modal loop.
            d.OnForm = Sub(f)
                           Dim org As OrgFavsForm = CType(f, OrgFavsForm)
                           org.ListBox1.SelectedItem = sub1
                           UI.Handler(org, "Button1_Click")
                           seen.AddRange(org.ListBox1.Items.Cast(Of String))
                           UI.Handler(org, "Button2_Click")
                           seen.Add(org.ListBox1.Items.Count.ToString)
                           org.Button3.PerformClick()
                       End Sub
            w.Form.MenuItem14.MenuItems(1).PerformClick()
            Assert.Equal({"Organize Favorites"}, d.Captions)
            ' Button1 removed only the selected favorite, leaving the root; Button2 then emptied
            ' the list.
            Assert.Equal({site.Address, "0"}, seen)
            ' Back to the three fixed entries, so the removals reached the menu after Button3
            ' closed the dialog.
            Assert.Equal(3, w.Form.MenuItem14.MenuItems.Count)
        End Using
    End Sub

    <Fact>
    Public Sub RecentKeepsFiveNewestFirstWithoutRepeats()
        Using site As New TestSite, w As New MainWindow
            Dim addrs As New List(Of String)
            For i As Integer = 1 To 6
                site.AddFile(i & "/f.txt", 1)
                addrs.Add(site.Address & i & "/")
                ' Six loads: the Recent menu keeps the five newest, newest first, so addrs(0)
                ' drops out.
                w.Load(addrs.Last())
            Next
            ' Loading an address that is already listed neither repeats it nor moves it, so the
            ' order stays addrs(5) down to addrs(1).
            w.Load(addrs(3))
            Dim expected() As String = {addrs(5), addrs(4), addrs(3), addrs(2), addrs(1)}
            Assert.Equal(expected, w.MenuTexts(w.Form.MenuItem15))

            ' Entry 4 is addrs(1); opening it from the menu loads it and leaves the order
            ' unchanged.
            w.Form.MenuItem15.MenuItems(4).PerformClick()
            Assert.Equal(addrs(1), w.Form.cAddr.Text)
            Assert.Equal(expected, w.MenuTexts(w.Form.MenuItem15))

            ' MenuItem19 empties the Recent menu.
            w.Form.MenuItem19.PerformClick()
            Assert.Empty(w.Form.MenuItem15.MenuItems)
        End Using
    End Sub

    <Fact>
    Public Sub CopySiteToClipboard()
        Using site As New TestSite, w As New MainWindow
            w.Load(site.Address)
            ' The copied text is the current address, which is the root with its trailing slash.
            w.Form.MenuItem18.PerformClick()
            Assert.Equal(site.Address, Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersionAndCloses()
        Using w As New MainWindow, d As New Dialogs
            Dim text As String = ""
            d.OnForm = Sub(f)
                           ' The label is read first, because closing the form ends the modal
                           ' ShowDialog that Dialogs is answering.
                           text = CType(f, AboutForm).Label1.Text
                           f.Close()
                       End Sub
            w.Form.MenuItem12.PerformClick()
            Assert.Equal({"About"}, d.Captions)
            Assert.StartsWith("HTTP File Explorer" & vbCrLf & "Version 1.5", text)
        End Using
    End Sub

    <Fact>
    Public Sub ExitIsRefusedWhileADownloadWindowIsOpen()
        Using site As New TestSite, w As New MainWindow, d As New Dialogs
            site.AddFile("a.txt", 1)
            ' page.html is not a listing, so loading it raises the first "Error" box.
            File.WriteAllText(Path.Combine(site.Root, "page.html"), "<html></html>")
            Dim refused As Boolean
            ' Run as the start does, the main window in Application.Run, with the steps inside its loop.
            w.Form.BeginInvoke(Sub()
                                   w.Load(site.Address & "page.html")
                                   w.Load(site.Address)
                                   ' Opening download-all and pausing it at once keeps a download
                                   ' window open.
                                   UI.Handler(w.Form, "MenuItem10_Click")
                                   Dim frm As MultipleDLForm = w.Form.OwnedForms.OfType(Of MultipleDLForm).Single()
                                   UI.Handler(frm, "Button4_Click")
                                   ' Exit is refused while the download window is open, which
                                   ' shows a box titled "Notice".
                                   w.Form.MenuItem13.PerformClick()
                                   refused = Not w.Form.IsDisposed

                                   ' Button2 closes the download window, so the second Exit goes
                                   ' through.
                                   UI.Handler(frm, "Button2_Click")
                                   w.Form.MenuItem13.PerformClick()
                                   ' Ends the loop if Exit was refused again.
                                   If Not w.Form.IsDisposed Then Application.ExitThread()
                               End Sub)
            ' Application.Run supplies the message loop in which the posted steps run, as they
            ' would in the real program.
            Application.Run(w.Form)
            Assert.True(refused)
            ' The "Error" is from the page load and the "Notice" from the refused Exit; no other
            ' modal window appears.
            Assert.Equal({"Error", "Notice"}, d.Captions)
            Assert.True(w.Form.IsDisposed)
        End Using
    End Sub

End Class
