Imports System.Net
Imports System.IO
Imports System.Web

Partial Public Class HTTPTestForm2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#Region " General Procedures "

    Private load_abort As Boolean
    Private m_SortingColumn As ColumnHeader
    Private credcache As CredentialCache
    Private fldtbl As DataTable
    Private filetbl As DataTable

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Get a listing of the selected HTTP folder and populate the list views                    

        Dim baseaddr As String

        Dim hReq As HttpWebRequest
        Dim hResp As HttpWebResponse
        Dim hsr As StreamReader
        Dim tmphtml As String = ""

        ' Clear current listing
        TextBox3.Text = ""

        ' Show the loading picture and force a paint
        PictureBox1.Visible = True
        PictureBox1.Refresh()

        ' Set the load_abort flag to False
        load_abort = False

        ' Reset the lblmsg label
        lblmsg.Text = ""

        ' Address box must contain a valid web address
        If cAddr.TextLength < 4 Then
            PictureBox1.Visible = False
            Exit Sub
        Else
            baseaddr = cAddr.Text
        End If

        Dim hURI As Uri

        ListView2.Items.Clear()
        ListView1.Items.Clear()

        cAddr.Refresh()
        naddr.Refresh()
        ' Lets a pending Escape key set load_abort before the request starts. The flag is checked
        ' again between the slower steps below.
        Application.DoEvents()

        ' A new cache on every load, so credentials typed since the last load take effect.
        ' Download forms get this same cache.
        credcache = New CredentialCache

        If Not load_abort Then

            ' Create the web request object
            ' (an address that is not a valid absolute URI, such as one without its scheme, fails here)
            Try
                hURI = New Uri(baseaddr)
                hReq = CType(HttpWebRequest.Create(hURI), HttpWebRequest)

            Catch ex As Exception
                MsgBox("Error loading URL: " & ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error")
                GoTo exitsub
            End Try

            If Not load_abort Then

                ' Set the credentials of the web request object
                If TextBox5.Text = "" Then
                    ' The same user and password are registered for each scheme, so whichever
                    ' challenge the server sends is answered. The domain is added only when one is
                    ' given.
                    credcache.Add(hURI, "Basic", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text))
                    credcache.Add(hURI, "Digest", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text))
                    credcache.Add(hURI, "NTLM", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text))
                    credcache.Add(hURI, "Kerberos", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text))
                Else
                    credcache.Add(hURI, "Basic", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text, Me.TextBox5.Text))
                    credcache.Add(hURI, "Digest", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text, Me.TextBox5.Text))
                    credcache.Add(hURI, "NTLM", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text, Me.TextBox5.Text))
                    credcache.Add(hURI, "Kerberos", New NetworkCredential(Me.TextBox2.Text, Me.TextBox4.Text, Me.TextBox5.Text))
                End If
                hReq.Credentials = credcache

                If Not load_abort Then

                    Try
                        If load_abort Then GoTo exitsub

                        ' Get the response object
                        hResp = CType(hReq.GetResponse(), HttpWebResponse)
                        If load_abort Then GoTo exitsub

                        ' Create the response stream object
                        hsr = New StreamReader(hResp.GetResponseStream())

                        ' And copy the stream content to the respone stream string
                        tmphtml = hsr.ReadToEnd()
                        TextBox3.Text &= tmphtml
                        ' After GetResponse, Address is the address actually answered, including
                        ' any redirect. Folder and file links are later appended to this text.
                        cAddr.Text = hReq.Address.AbsoluteUri

                    Catch ex As Exception
                        lblmsg.Text = "Error:" & vbCrLf & ex.Message
                        ' An error status such as 401 comes with a response; closing it frees its connection.
                        If TypeOf ex Is WebException AndAlso Not CType(ex, WebException).Response Is Nothing Then CType(ex, WebException).Response.Close()
                    Finally
                        If hsr Is Nothing = False Then
                            hsr.Close()
                        End If
                        If hResp Is Nothing = False Then
                            hResp.Close()
                        End If
                    End Try

                    If Not load_abort Then
                        If Not tmphtml = "" Then

                            ' Check to see if the web page is an expected web page and
                            ' show the appropriate error message if it isn't
                            If CheckHTML(tmphtml, hReq.Address.Host & " - " & System.Web.HttpUtility.UrlDecode(hReq.Address.AbsolutePath.TrimEnd("/"c)) & "/") Then
                                ' The filter boxes are cleared after parsing. Their TextChanged
                                ' handlers relist the files before the explicit calls below.
                                PopulateDataTable(tmphtml)
                                filterName.Text = ""
                                filterType.Text = ""
                                ListFolders()
                                ListFiles()
                            Else
                                MsgBox("The page you specified is not a standard folder list.", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Error")
                            End If
                        End If
                    End If

                End If
            End If
        End If

' Reached on success, on abort and on request errors, so the address is added to the recent list
' in every case.
exitsub:
        AddtoRecent(Me.cAddr.Text)
        PictureBox1.Visible = False

    End Sub

    ''' <summary>
    ''' The page passes only when its &lt;title&gt; text equals the expected title, ignoring case.
    ''' Without both title tags, the whole page is compared.
    ''' </summary>
    Private Function CheckHTML(ByVal html As String, ByVal expectedTitle As String) As Boolean

        If html.ToLower.IndexOf("<title>") > -1 And html.ToLower.IndexOf("</title>") > -1 Then
            ' Adding 7 skips the "<title>" tag itself.
            html = html.Substring(html.ToLower.IndexOf("<title>") + 7)
            html = html.Substring(0, html.ToLower.IndexOf("</title>"))
        End If

        If html.ToLower = expectedTitle.ToLower Then
            Return True
        Else
            Return False
        End If

    End Function

    Private Sub PopulateDataTable(ByVal html As String)

        Dim r As DataRow
        Dim lines() As String
        Dim line, cdtTmp, fil, dtTmp As String
        Dim intCntr As Integer, sizMath As Long

        ' Get the portion of the html that we are interested in
        If html.ToLower.IndexOf("<pre>") > -1 And html.ToLower.IndexOf("</pre>") > -1 Then
            ' Adding 5 skips the "<pre>" tag itself. Without a <pre> block the whole page is
            ' parsed.
            html = html.Substring(html.ToLower.IndexOf("<pre>") + 5)
            html = html.Substring(0, html.ToLower.IndexOf("</pre>"))
        End If

        ' Replace <br> with Chr(254)
        html = html.Replace("<br>", Chr(254))

        ' Split results by Chr(254)
        lines = html.Split(Chr(254))

        line = ""
        cdtTmp = ""
        dtTmp = ""
        sizMath = 0

        ' Setup the folder data table structure [Name]
        fldtbl = New DataTable

        fldtbl.Columns.Add("NAME", GetType(System.String))

        ' Setup the file data table structure [Name, Type, Size, Date]
        filetbl = New DataTable

        filetbl.Columns.Add("NAME", GetType(System.String))
        filetbl.Columns.Add("TYPE", GetType(System.String))
        filetbl.Columns.Add("SIZE", GetType(System.String))
        filetbl.Columns.Add("DT", GetType(System.String))

        ' Loop thru the split results and populate the data tables
        For intCntr = 0 To lines.GetUpperBound(0)
            line = ""
            cdtTmp = ""
            dtTmp = ""
            sizMath = 0

            line = lines(intCntr)

            ' Skip empty lines and a parent directory line
            If Not line.Trim = "" And line.ToLower.IndexOf(">[to parent directory]</a>") < 0 And line.Length > 50 Then

                ' Extract creation date - char 1-39
                dtTmp = line.Substring(0, 39)
                ' Trim creation date from line
                line = line.Substring(39)

                line = line.Trim()

                ' Extract type or size - char 1-word separator
                cdtTmp = line.Substring(0, line.IndexOf(" "))
                ' Trim size from line
                line = line.Substring(line.IndexOf(" "))

                ' Extract folder name - char >-1 to <-1
                line = line.Substring(line.ToLower.IndexOf(">") + 1)
                line = line.Substring(0, line.ToLower.IndexOf("</a>"))

                line = line.Trim()
                cdtTmp = cdtTmp.Trim()
                dtTmp = dtTmp.Trim()

                ' Check to see if the line is a folder listing
                If cdtTmp = "&lt;dir&gt;" Then

                    ' Add a row to the folder table
                    r = fldtbl.NewRow()
                    r(0) = line
                    fldtbl.Rows.Add(r)

                Else

                    ' Derive the extension of the file
                    If line.LastIndexOf(".") > 0 Then
                        fil = line.Substring(line.LastIndexOf("."))
                        fil = fil.ToLower().TrimStart("."c)
                    Else
                        fil = "Unknown"
                    End If

                    ' The size text must be a whole number that fits in a Long. The display
                    ' form adds group separators, e.g. 1234567 becomes "1,234,567".
                    sizMath = CLng(cdtTmp)

                    ' SIZE is stored as formatted text, so any ordering on it is by string, not by
                    ' number.
                    cdtTmp = sizMath.ToString("#,##0")

                    ' Add a row to the file table
                    r = filetbl.NewRow()
                    r(0) = line
                    r(1) = fil
                    r(2) = cdtTmp
                    r(3) = dtTmp
                    filetbl.Rows.Add(r)

                End If
            End If
        Next

    End Sub

    Private Sub ListFolders()

        ' Populate the [Folders] list view with folder data

        If fldtbl Is Nothing Then Exit Sub

        Dim intbldx As Integer
        Dim lvI As ListViewItem

        ' Clear the list view
        ListView2.Items.Clear()
        ' Image 1 marks the parent entry and 0 a folder. Its text must stay equal to the string
        ' tested in ListView2_ItemActivate.
        lvI = New ListViewItem("[Parent Directory]", 1)
        ListView2.Items.Add(lvI)
        ListView2.Refresh()

        For intbldx = 0 To fldtbl.Rows.Count - 1
            lvI = New ListViewItem(CType(fldtbl.Rows(intbldx).Item(0), String), 0)
            ListView2.Items.Add(lvI)
        Next

    End Sub

    Private Sub ListFiles()

        ' Populate the [Files] list view with filtered file data

        If filetbl Is Nothing Then Exit Sub

        ' Clear the list view
        ListView1.Items.Clear()

        Dim intbldx, PicIndex As Integer
        Dim strFilter As String
        Dim lvI As ListViewItem

        PicIndex = 0

        ' Get the Filter string
        strFilter = BuildFilter(Me.filterName.Text, Me.filterType.Text)

        ' Filter the file table
        filetbl.DefaultView.RowFilter = strFilter

        ' Populate filtered list view
        For intbldx = 0 To filetbl.DefaultView.Count - 1
            PicIndex = GetFileImageIndex(CType(filetbl.DefaultView.Item(intbldx).Item(1), String))
            lvI = New ListViewItem(CType(filetbl.DefaultView.Item(intbldx).Item(0), String), PicIndex)
            lvI.SubItems.Add(CType(filetbl.DefaultView.Item(intbldx).Item(1), String))
            lvI.SubItems.Add(CType(filetbl.DefaultView.Item(intbldx).Item(2), String))
            lvI.SubItems.Add(CType(filetbl.DefaultView.Item(intbldx).Item(3), String))
            ListView1.Items.Add(lvI)
        Next

    End Sub

    ''' <summary>
    ''' Name words must all match (AND), type words may match any (OR). Name "report 2020" with type
    ''' "pdf doc" gives "(NAME LIKE '%report%' AND NAME LIKE '%2020%') AND (TYPE LIKE '%pdf%' OR
    ''' TYPE LIKE '%doc%')". Empty boxes give "", which shows every row.
    ''' </summary>
    Private Function BuildFilter(ByVal FileName As String, ByVal FileType As String) As String

        Dim strFilter As String
        Dim s0, s1 As String()

        strFilter = ""

        If FileName.Trim <> "" Then
            strFilter &= IIf(strFilter <> "", " AND ", "")
            strFilter &= "("
            s0 = FileName.Trim.Split(" "c)
            For i0 As Integer = 0 To s0.GetUpperBound(0)
                ' Empty tokens from repeated spaces add no clause.
                If s0(i0) <> "" Then
                    If i0 > 0 Then strFilter &= " AND "
                    strFilter &= "NAME LIKE '%" & EscapeLikeValue(s0(i0)) & "%'"
                End If
            Next
            strFilter &= ")"
        End If

        If FileType.Trim <> "" Then
            strFilter &= IIf(strFilter <> "", " AND ", "")
            strFilter &= "("
            s1 = FileType.Trim.Split(" "c)
            For i1 As Integer = 0 To s1.GetUpperBound(0)
                If s1(i1) <> "" Then
                    If i1 > 0 Then strFilter &= " OR "
                    strFilter &= "TYPE LIKE '%" & EscapeLikeValue(s1(i1)) & "%'"
                End If
            Next
            strFilter &= ")"
        End If

        Return strFilter

    End Function

    ''' <summary>
    ''' Prepares user text for a DataView LIKE pattern. Quotes are doubled to stay inside the string
    ''' literal, "%" is removed, and "*", "[" and "]" are bracketed so they match literally. For
    ''' example, "it's*" becomes "it''s[*]".
    ''' </summary>
    Private Function EscapeLikeValue(ByVal value As String) As String

        ' Quote the value and match wildcard and bracket characters literally
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In value.Replace("'", "''").Replace("%", "")
            If ch = "*"c Or ch = "["c Or ch = "]"c Then
                sb.Append("[").Append(ch).Append("]")
            Else
                sb.Append(ch)
            End If
        Next
        Return sb.ToString()

    End Function

    ''' <summary>
    ''' The returned numbers index FileImgListSm and FileImgListLg, so the image order in those
    ''' lists must match. Unlisted types use image 0.
    ''' </summary>
    Private Function GetFileImageIndex(ByVal fileType As String) As Integer
        Select Case fileType.ToLower
            Case "bmp", "gif", "jpg", "jpeg", "tif", "tiff"
                Return 4
            Case "doc", "rtf"
                Return 6
            Case "txt", "js", "vbs", "vsd", "pub", "vb", "c", "h", "bas"
                Return 3
            Case "mp3", "wav", "mid", "mp4", "mov", "mpg", "avi", "wmv", "mpeg"
                Return 2
            Case "exe", "bat", "cmd", "pif"
                Return 1
            Case "xls"
                Return 7
            Case "mdb", "adp"
                Return 5
            Case "zip", "rar", "cab"
                Return 9
            Case "ppt", "pps"
                Return 8
            Case "htm", "html"
                Return 10
            Case Else
                Return 0
        End Select
    End Function

#End Region

#Region " Favorites Menu "

    Private Sub HTTPTestForm2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Hide the Picture1 control
        PictureBox1.Visible = False

        ' Setup listview listing view - width less room for the scroll bar and border
        ListView2.Columns.Add("Name", ListView2.Width - 25, HorizontalAlignment.Left)
        ListView2.View = View.Details
        ListView2.SmallImageList = FolderImgListSm
        ListView2.LargeImageList = FolderImgListLg

        ' Setup listview column headings
        ListView1.Columns.Add("File Name", 300, HorizontalAlignment.Left)
        ListView1.Columns.Add("File Type", 75, HorizontalAlignment.Right)
        ListView1.Columns.Add("File Size", 150, HorizontalAlignment.Right)
        ListView1.Columns.Add("File Date", 100, HorizontalAlignment.Right)

        ' Set the listview view
        ListView1.View = View.Details
        ListView1.SmallImageList = FileImgListSm
        ListView1.LargeImageList = FileImgListLg

        ' Reset the "Show HTML" checkbox just in case it is checked
        CheckBox1.Checked = False

        ' Load the favorites and recent menu
        LoadFavorites()
        UpdateRecent()

    End Sub

    Private Sub LoadFavorites()

        Dim i As Integer
        Dim strNames() As String

        ' Clear the menu items
        MenuItem14.MenuItems.Clear()
        MenuItem14.MenuItems.Add("Add Current Site to Favorites", AddressOf MenuItem17_Click)
        MenuItem14.MenuItems.Add("Organize Favorites", AddressOf ShowOrgFavs)
        MenuItem14.MenuItems.Add("-")

        ' Retrieve the favorites
        strNames = gFunctions.GetRegValueNames("Favorites")
        If strNames Is Nothing Then Exit Sub

        ' Populate the Favorites
        For i = 0 To strNames.GetUpperBound(0)
            ' Favourites follow the three fixed items, which LoadFavorites rebuilds each time.
            MenuItem14.MenuItems.Add(strNames(i), AddressOf FavItemClick)
        Next

    End Sub

    Private Sub AddtoRecent(ByVal NewURL As String)

        ' Add to recent
        Dim doUpdate As Boolean = True
        Dim cnt, cnt0 As Integer
        Dim nextURL As String

        ' Check to see if the NewURL is already in the recent sites
        For cnt = 1 To 5
            If NewURL = gFunctions.GetRegValue("Recent", cnt.ToString, "") Then
                doUpdate = False
            End If
        Next

        ' If it is not, then update
        If doUpdate Then

            ' Shift the recent sites down one position (1 to 5)
            For cnt0 = 4 To 1 Step -1
                nextURL = CType(gFunctions.GetRegValue("Recent", cnt0.ToString, ""), String)
                gFunctions.SetRegVal("Recent", CType(cnt0 + 1, String), nextURL)
            Next

            ' Write the new entry to the 1 position
            gFunctions.SetRegVal("Recent", CType(1, String), NewURL)

        End If

        ' Update recent menu
        UpdateRecent()

    End Sub

    Private Sub ShowOrgFavs(ByVal Sender As Object, ByVal e As System.EventArgs)

        ' Build the form and show it
        Dim frm As New OrgFavsForm
        frm.ShowDialog()

        ' Load the favorites menu to catch any new items/edits/deletes
        LoadFavorites()

    End Sub

    Private Sub MenuItem19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem19.Click

        Dim i As Integer

        ' Reset all the recent sites
        For i = 1 To 5
            gFunctions.SetRegVal("Recent", CType(i, String), "")
        Next

        ' Update the recent sites
        UpdateRecent()

    End Sub

    Private Sub UpdateRecent()

        Dim strURL As String
        Dim i As Integer

        ' Clear the Recent sites
        MenuItem15.MenuItems.Clear()

        For i = 1 To 5

            ' Retrieve the recent site
            strURL = CType(gFunctions.GetRegValue("Recent", i.ToString, Nothing), String)

            ' Append it to the Recent menu unless it is empty
            If Not strURL Is Nothing AndAlso strURL <> "" Then
                MenuItem15.MenuItems.Add(strURL, AddressOf FavItemClick)
            End If

        Next

    End Sub

#End Region

#Region " List View's "

    Private Sub ListView2_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.ItemActivate

        Dim strFolder As String = ""

        ' Read the item from the folders
        If Not ListView2.SelectedItems(0) Is Nothing Then

            ' The folder name is appended to the current address as it is, and "../" is left for
            ' Uri to resolve.
            strFolder = ListView2.SelectedItems(0).Text
            If strFolder = "[Parent Directory]" Then
                strFolder = "../"
            End If

            ' Add the item name to the address list
            cAddr.Text &= strFolder

            ' Press the refresh button
            Call Button1_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        Dim clickedCol As ColumnHeader = ListView1.Columns(e.Column)
        Dim direction As System.Windows.Forms.SortOrder

        ' Determine the sort order by getting the sorting column (the last column
        ' clicked) and checking to see if it is the same as the column just clicked.
        ' If they are the same, reverse the sort order.

        ' If we are currently not sorting any columns, then set sort direction to
        ' ascending.
        If m_SortingColumn Is Nothing Then
            direction = System.Windows.Forms.SortOrder.Ascending
        Else
            ' Determine whether the sort order needs to switch
            If clickedCol.Equals(m_SortingColumn) Then
                ' The same column is being clicked. 
                ' Reverse the current sort direction.
                If m_SortingColumn.Text.StartsWith("> ") Then
                    direction = SortOrder.Descending
                Else
                    direction = SortOrder.Ascending
                End If
            Else
                ' New column selected, sort in ascending order.
                direction = System.Windows.Forms.SortOrder.Ascending
            End If

            ' Remove the old sort indicator from the old column
            m_SortingColumn.Text = m_SortingColumn.Text.Substring(2)
        End If

        ' Save the new sort column
        m_SortingColumn = clickedCol

        ' Set the listview to the new sort column (added indicator)
        If direction = System.Windows.Forms.SortOrder.Ascending Then
            ' The sort direction is kept only in the header text: "> " for ascending, "< " for
            ' descending. Substring(2) above strips exactly this 2-character prefix.
            m_SortingColumn.Text = "> " & m_SortingColumn.Text
        Else
            m_SortingColumn.Text = "< " & m_SortingColumn.Text
        End If

        ' Perform the sort and set the ListViewItemSorter property
        ListView1.ListViewItemSorter = New ListViewComparer(e.Column, direction)
        ListView1.Sort()

    End Sub

#End Region

#Region " Menu Item Clicks "

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If naddr.Text = "" Then Exit Sub

        ' Copy the new address text to the current address text
        cAddr.Text = naddr.Text

        Call Button1_Click(Nothing, Nothing)

    End Sub

    Private Sub naddr_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles naddr.KeyPress

        ' Enter loads the new address the same way the Load button does.
        If Asc(e.KeyChar) = Keys.Enter Then Button2_Click(Nothing, Nothing)

    End Sub

    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then Button2_Click(Nothing, Nothing)

    End Sub

    Private Sub TextBox4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then Button2_Click(Nothing, Nothing)

    End Sub

    Private Sub TextBox5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress

        If Asc(e.KeyChar) = Keys.Enter Then Button2_Click(Nothing, Nothing)

    End Sub

    Private Sub UpdateListviews()

        ' Set the listview viewing style

        ' Set the file listview
        If MenuItem5.Checked Then ListView1.View = View.Details
        If MenuItem4.Checked Then ListView1.View = View.SmallIcon
        If MenuItem3.Checked Then ListView1.View = View.LargeIcon
        If MenuItem2.Checked Then ListView1.View = View.List

        ' Force a screen refresh
        ListView1.Refresh()

        ' Set the folder listview
        If MenuItem9.Checked Then ListView2.View = View.Details
        If MenuItem8.Checked Then ListView2.View = View.SmallIcon
        If MenuItem7.Checked Then ListView2.View = View.LargeIcon
        If MenuItem6.Checked Then ListView2.View = View.List

        ' Force a screen refresh
        ListView2.Refresh()

    End Sub

    ''' <summary>
    ''' Clears all four checks first, so exactly one view option stays checked for UpdateListviews.
    ''' </summary>
    Private Sub SetLV1Checked(ByVal x As Integer)

        MenuItem2.Checked = False
        MenuItem3.Checked = False
        MenuItem4.Checked = False
        MenuItem5.Checked = False

        Select Case x
            Case 2
                MenuItem2.Checked = True
            Case 3
                MenuItem3.Checked = True
            Case 4
                MenuItem4.Checked = True
            Case 5
                MenuItem5.Checked = True
        End Select

    End Sub

    Private Sub MenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem5.Click
        SetLV1Checked(5)
        UpdateListviews()
    End Sub
    Private Sub MenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem4.Click
        SetLV1Checked(4)
        UpdateListviews()
    End Sub
    Private Sub MenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem3.Click
        SetLV1Checked(3)
        UpdateListviews()
    End Sub
    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click
        SetLV1Checked(2)
        UpdateListviews()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged

        If CheckBox1.Checked Then
            ' Set the Top, Left and Right Anchors
            GroupBox1.Anchor = CType(AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Right, AnchorStyles)
            ' Set height to 248
            GroupBox1.Height = 248
            Label7.Visible = True
            TextBox3.Visible = True
        Else
            ' Set the Up, Left, Bottom, and Right Anchors
            GroupBox1.Anchor = CType(AnchorStyles.Top + AnchorStyles.Left + AnchorStyles.Bottom + AnchorStyles.Right, AnchorStyles)
            ' Fill the form below the group box
            GroupBox1.Height = Me.Height - GroupBox1.Top - 60
            Label7.Visible = False
            TextBox3.Visible = False
        End If

    End Sub

    Private Sub HTTPTestForm2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' KeyPreview lets the form see Escape from any control, requesting that the
        ' current load stop.
        If Asc(e.KeyChar) = Keys.Escape Then
            load_abort = True
        End If

    End Sub

    Private Sub SetLV2Checked(ByVal x As Integer)

        MenuItem6.Checked = False
        MenuItem7.Checked = False
        MenuItem8.Checked = False
        MenuItem9.Checked = False

        Select Case x
            Case 6
                MenuItem6.Checked = True
            Case 7
                MenuItem7.Checked = True
            Case 8
                MenuItem8.Checked = True
            Case 9
                MenuItem9.Checked = True
        End Select

    End Sub

    Private Sub MenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem6.Click
        SetLV2Checked(6)
        UpdateListviews()
    End Sub
    Private Sub MenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem7.Click
        SetLV2Checked(7)
        UpdateListviews()
    End Sub
    Private Sub MenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem8.Click
        SetLV2Checked(8)
        UpdateListviews()
    End Sub
    Private Sub MenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem9.Click
        SetLV2Checked(9)
        UpdateListviews()
    End Sub

    Private Sub ListView1_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.ItemActivate

        If Not ListView1.SelectedItems(0) Is Nothing Then
            Dim selVal As String
            Dim strAddr As String
            selVal = Me.ListView1.SelectedItems(0).Text
            ' The file address is the current folder address followed by the item name as shown.
            strAddr = Me.cAddr.Text & selVal
            Dim frm As New FileDLForm(strAddr, selVal, credcache)
            ' Owning the download form keeps it listed in OwnedForms, which the Closing handler
            ' checks.
            frm.Owner = Me
            frm.Show()
        End If

    End Sub

    Private Sub HTTPTestForm2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Closing is refused while any owned download form is still open (shown). A message box
        ' already answered can stay behind in OwnedForms, hidden, and does not count.
        If OwnedForms.Any(Function(f) f.Visible) Then
            MsgBox("Files are still currently downloading... Please cancel all file downloads prior to closing this window.", MsgBoxStyle.Critical + MsgBoxStyle.OKOnly, "Notice")
            e.Cancel = True
        End If

    End Sub

    Private Sub filterName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles filterName.TextChanged
        ListFiles()
    End Sub

    Private Sub filterType_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles filterType.TextChanged
        ListFiles()
    End Sub

    Private Sub MenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem10.Click

        If filetbl Is Nothing Then Exit Sub
        If filetbl.DefaultView.Count > 0 Then
            Dim frm As New MultipleDLForm
            frm.Owner = Me
            ' The DefaultView carries the current RowFilter, so only files passing the filter are
            ' passed on.
            frm.HTTPFiles = filetbl.DefaultView
            frm.HTTPPath = Me.cAddr.Text
            frm.CredCache = credcache
            frm.Show()
        End If

    End Sub

    Private Sub MenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem13.Click
        Me.Close()
    End Sub

    Private Sub MenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem12.Click
        Dim frm As New AboutForm
        frm.ShowDialog()
    End Sub

    Private Sub MenuItem17_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItem17.Click

        If Me.cAddr.Text <> "" Then
            Dim strAddr As String = cAddr.Text.TrimEnd("/"c) & "/"
            gFunctions.SetRegVal("Favorites", strAddr, strAddr)
        End If

        LoadFavorites()

    End Sub

    Private Sub FavItemClick(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Set the address of the current text box and call
        ' the button press
        If sender.GetType Is GetType(MenuItem) Then
            cAddr.Text = CType(sender, MenuItem).Text
            naddr.Text = cAddr.Text
            Call Button1_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub MenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem18.Click
        If Me.cAddr.Text = "" Then Exit Sub
        Clipboard.SetDataObject(Me.cAddr.Text, True)
    End Sub


#End Region

End Class
