''' <summary>
''' Start, browse, log in and navigate (shared/JOBS.md 1 to 4).
''' </summary>
Public Class BrowseTests

    <Fact>
    Public Sub StartFillsFavoritesAndRecentFromTheRegistry()
        ' MainWindow clears both registry folders, writes the favorite under its own address and
        ' the recent sites under the names "1" and "2", and only then creates the form, so both
        ' menus here can only have been filled from the registry at start. The Favorites menu
        ' keeps its two commands and a separator ahead of the stored addresses.
        Using w As New MainWindow({"http://fav.example/"}, {"http://one.example/", "http://two.example/"})
            Assert.Equal({"Add Current Site to Favorites", "Organize Favorites", "-", "http://fav.example/"}, w.MenuTexts(w.Form.MenuItem14))
            Assert.Equal({"http://one.example/", "http://two.example/"}, w.MenuTexts(w.Form.MenuItem15))
        End Using
    End Sub

    <Fact>
    Public Sub LoadListsFoldersAndFiles()
        Using site As New TestSite, w As New MainWindow
            site.AddFile("docs/a.txt", 1)
            ' AddFile seeds its random bytes with the size, so the file always has exactly 1234567
            ' bytes, which the size column shows as "1,234,567".
            site.AddFile("big.BIN", 1234567)
            site.AddFile("README", 12)
            ' Enter in New Address loads it, as Load does; the folder address lacks its slash.
            w.Form.naddr.Text = site.Address & "docs"
            UI.Handler(w.Form, "naddr_KeyPress", New KeyPressEventArgs(ChrW(13)))
            ' ListingServer redirects a folder address without a trailing slash to the same
            ' address with one, and the current address shows where the load ended.
            Assert.Equal(site.Address & "docs/", w.Form.cAddr.Text)
            ' Folders go to ListView2 and files to ListView1; the parent entry comes first even
            ' though docs has no subfolders.
            Assert.Equal({"[Parent Directory]"}, w.Texts(w.Form.ListView2))
            Assert.Equal({"a.txt"}, w.Texts(w.Form.ListView1))

            w.Load(site.Address)
            Assert.Equal({"[Parent Directory]", "docs"}, w.Texts(w.Form.ListView2))
            ' The rows are sorted by name so that the server's file order does not matter; each
            ' row joins the name, type and size columns.
            Dim rows = w.Form.ListView1.Items.Cast(Of ListViewItem).OrderBy(Function(i) i.Text).
                Select(Function(i) i.Text & "|" & i.SubItems(1).Text & "|" & i.SubItems(2).Text)
            ' The type column lowercases the extension ("BIN" becomes "bin") and reads "Unknown"
            ' for a name without a dot; the size gets thousands separators.
            Assert.Equal({"big.BIN|bin|1,234,567", "README|Unknown|12"}, rows)
            Assert.NotEqual("", w.Form.ListView1.Items(0).SubItems(3).Text)

            ' Refresh reloads the current address.
            site.AddFile("new.txt", 5)
            UI.Handler(w.Form, "Button1_Click")
            ' Three rows, because new.txt is written after the load and only the refresh can pick
            ' it up.
            Assert.Equal(3, w.Form.ListView1.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub APageThatIsNotAListingOrAFailedRequestListsNothing()
        Using site As New TestSite, w As New MainWindow, d As New Dialogs
            ' The pre block holds a line shaped like a listing entry, but the title is not the
            ' "host - /path/" form that ListingServer writes; the page must be rejected with a
            ' message box rather than listed.
            File.WriteAllText(Path.Combine(site.Root, "page.html"), "<html><title>Home</title><pre>" &
                "1/1/2020 1:00 PM                       5 <A HREF=""/x.txt"">x.txt</A><br></pre></html>")
            w.Load(site.Address & "page.html")
            Assert.Equal({"Error"}, d.Captions)
            Assert.Empty(w.Form.ListView1.Items)

            ' For a 404 the form writes the error into lblmsg and opens no box, so Captions still
            ' holds a single entry until the next load.
            w.Load(site.Address & "missing/")
            Assert.StartsWith("Error:", w.Form.lblmsg.Text)
            Assert.Contains("404", w.Form.lblmsg.Text)
            Assert.Empty(w.Form.ListView2.Items)

            ' An address without its scheme is not a valid URI: a message, not a crash.
            w.Load(site.Address.Substring("http://".Length))
            ' The address without a scheme raises a second "Error" box.
            Assert.Equal({"Error", "Error"}, d.Captions)
            ' After a failed load PictureBox1 is left hidden.
            Assert.False(w.Form.PictureBox1.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub EscapeStopsALoad()
        Using site As New TestSite, w As New MainWindow
            site.AddFile("a.txt", 1)
            ' An Escape key waiting in the queue when the load starts.
            w.Form.BeginInvoke(Sub() UI.Handler(w.Form, "HTTPTestForm2_KeyPress", New KeyPressEventArgs(ChrW(27))))
            ' BeginInvoke only posts the Escape, so it reaches the form only if the load pumps
            ' messages while it runs; the listing then stays empty.
            w.Load(site.Address)
            Assert.Empty(w.Form.ListView1.Items)
            ' A second load with nothing queued lists the file, so Escape stopped only the load it
            ' interrupted.
            w.Load(site.Address)
            Assert.Equal({"a.txt"}, w.Texts(w.Form.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub LoginAnswersASiteThatAsksForIt()
        ' With a user name, Serve answers 401 unless the Authorization header equals "Basic " plus
        ' the Base64 of "user:password" in UTF-8.
        Using site As New TestSite("ann", "secret"), w As New MainWindow
            site.AddFile("a.txt", 3)
            w.Form.TextBox2.Text = "ann"
            w.Form.TextBox4.Text = "wrong"
            w.Load(site.Address)
            Assert.Contains("401", w.Form.lblmsg.Text)
            Assert.Empty(w.Form.ListView1.Items)

            w.Form.TextBox4.Text = "secret"
            ' Enter in the password box loads again with the corrected password, and a successful
            ' load clears lblmsg.
            UI.Handler(w.Form, "TextBox4_KeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("", w.Form.lblmsg.Text)
            Assert.Equal({"a.txt"}, w.Texts(w.Form.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub ActivatingAFolderOpensItAndParentGoesBack()
        Using site As New TestSite, w As New MainWindow
            site.AddFile("sub dir/inner.txt", 4)
            site.AddFile("top.txt", 4)
            w.Load(site.Address)
            w.Form.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "sub dir").Selected = True
            UI.Handler(w.Form, "ListView2_ItemActivate")
            ' The folder link is built with Uri.EscapeDataString, so the space reaches the address
            ' as %20.
            Assert.Equal(site.Address & "sub%20dir/", w.Form.cAddr.Text)
            Assert.Equal({"inner.txt"}, w.Texts(w.Form.ListView1))

            ' Item 0 is the parent entry, whose link is the path up to the slash before the
            ' trailing one; from "/sub%20dir/" that is "/", the site root.
            w.Form.ListView2.Items(0).Selected = True
            UI.Handler(w.Form, "ListView2_ItemActivate")
            Assert.Equal(site.Address, w.Form.cAddr.Text)
            Assert.Equal({"top.txt"}, w.Texts(w.Form.ListView1))
        End Using
    End Sub

End Class
