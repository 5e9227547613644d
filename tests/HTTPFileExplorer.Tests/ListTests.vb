''' <summary>
''' Filter, sort, arrange and Show HTML on a loaded listing (shared/JOBS.md 5 to 8).
''' </summary>
Public Class ListTests

    <Fact>
    Public Sub FilterNameWordsAllMatchTypeWordsAnyMatch()
        Using site As New TestSite, w As New MainWindow
            site.AddFile("annual report 2020.pdf", 1)
            site.AddFile("report 2021.doc", 1)
            site.AddFile("notes.txt", 1)
            site.AddFile("it's*.txt", 1)
            site.AddFile("its.txt", 1)
            w.Load(site.Address)
            ' Every word of the name filter must appear, so "report 2021.doc" fails on "2020".
            w.Form.filterName.Text = "report 2020"
            Assert.Equal({"annual report 2020.pdf"}, w.Texts(w.Form.ListView1))
            w.Form.filterName.Text = ""
            ' Any single type word is enough; the doubled space must not add an empty word, or
            ' notes.txt would pass too.
            w.Form.filterType.Text = "pdf  doc"
            Assert.Equal({"annual report 2020.pdf", "report 2021.doc"}, w.Texts(w.Form.ListView1).OrderBy(Function(s) s))
            w.Form.filterType.Text = ""
            ' The apostrophe and the asterisk are matched as plain characters, so its.txt is not
            ' listed.
            w.Form.filterName.Text = "it's*"
            Assert.Equal({"it's*.txt"}, w.Texts(w.Form.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub HeaderClickSortsAndASecondClickReverses()
        Using site As New TestSite, w As New MainWindow
            site.AddFile("b.txt", 2048)
            site.AddFile("c.txt", 999)
            site.AddFile("a.txt", 10)
            ' A file over 2 GB (sparse, so it takes no disk space).
            Using big As FileStream = File.Create(Path.Combine(site.Root, "d.iso"))
                ' Three billion is above Integer.MaxValue, so the size has to be read as a 64-bit
                ' number to sort and format correctly.
                big.SetLength(3000000000L)
            End Using
            w.Load(site.Address)
            ' The size column sorts by number rather than by text; as text "2,048" would come
            ' before "999".
            UI.Handler(w.Form, "ListView1_ColumnClick", New ColumnClickEventArgs(2))
            Assert.Equal({"10", "999", "2,048", "3,000,000,000"}, w.Texts(w.Form.ListView1, 2))
            ' The sorted column's header gets "> " for ascending and "< " for descending.
            Assert.Equal("> File Size", w.Form.ListView1.Columns(2).Text)
            UI.Handler(w.Form, "ListView1_ColumnClick", New ColumnClickEventArgs(2))
            Assert.Equal({"3,000,000,000", "2,048", "999", "10"}, w.Texts(w.Form.ListView1, 2))
            Assert.Equal("< File Size", w.Form.ListView1.Columns(2).Text)
            ' Sorting by another column restores the size header and sorts by name in ascending
            ' order.
            UI.Handler(w.Form, "ListView1_ColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({"a.txt", "b.txt", "c.txt", "d.iso"}, w.Texts(w.Form.ListView1))
            Assert.Equal("File Size", w.Form.ListView1.Columns(2).Text)
            UI.Handler(w.Form, "ListView1_ColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({"d.iso", "c.txt", "b.txt", "a.txt"}, w.Texts(w.Form.ListView1))
        End Using
    End Sub

    <Fact>
    Public Sub ArrangeMenusSetTheViewAndCheckOnlyTheirEntry()
        Using w As New MainWindow
            Dim f As HTTPTestForm2 = w.Form
            ' MenuItem2 to MenuItem5 set ListView1's view and MenuItem6 to MenuItem9 set
            ' ListView2's, each in the order List, LargeIcon, SmallIcon, Details.
            Dim items() As MenuItem = {f.MenuItem2, f.MenuItem3, f.MenuItem4, f.MenuItem5, f.MenuItem6, f.MenuItem7, f.MenuItem8, f.MenuItem9}
            Dim views() As View = {View.List, View.LargeIcon, View.SmallIcon, View.Details}
            For i As Integer = 0 To 7
                UI.Handler(f, "MenuItem" & (i + 2) & "_Click")
                Assert.Equal(views(i Mod 4), If(i < 4, f.ListView1, f.ListView2).View)
                ' For example, i = 5 clicks MenuItem7, so ListView2 must be LargeIcon and, among
                ' items 4 to 7, only items(5) may be checked.
                Dim group As Integer = i \ 4
                For j As Integer = group * 4 To group * 4 + 3
                    Assert.Equal(j = i, items(j).Checked)
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub ShowHtmlShowsAndHidesTheLoadedPage()
        Using site As New TestSite, w As New MainWindow
            ' Even an empty folder loads a page, which ListingServer writes with a pre block.
            w.Load(site.Address)
            Assert.False(w.Form.TextBox3.Visible)
            ' Setting Checked raises the box's own change event, with no handler call needed.
            w.Form.CheckBox1.Checked = True
            Assert.True(w.Form.TextBox3.Visible)
            Assert.Contains("<pre>", w.Form.TextBox3.Text)
            w.Form.CheckBox1.Checked = False
            Assert.False(w.Form.TextBox3.Visible)
        End Using
    End Sub

End Class
