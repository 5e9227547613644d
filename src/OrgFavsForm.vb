' Shows the value names stored in the Favorites registry folder and lets the user delete one or
' all of them. Load fills the list through LoadFavorites. Every deletion goes through
' gFunctions.DelRegValue and then reloads the list so it matches the registry.
Imports Microsoft.Win32, System.Net, System.Text.UTF8Encoding, System.Text.ASCIIEncoding

Partial Public Class OrgFavsForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub


#End Region

#Region " Code "
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub OrgFavsForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadFavorites()
    End Sub

    Private Sub LoadFavorites()
        Me.ListBox1.Items.Clear()
        ' Nothing comes back when any folder on the registry path is missing, which leaves the
        ' list empty.
        Dim strNames() As String = gFunctions.GetRegValueNames("Favorites")
        If Not strNames Is Nothing Then
            For intCtr As Integer = 0 To strNames.GetUpperBound(0)
                Me.ListBox1.Items.Add(strNames(intCtr))
            Next
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Me.ListBox1.SelectedIndex > -1 Then
            Dim strName As String = Me.ListBox1.Items(Me.ListBox1.SelectedIndex)
            Call gFunctions.DelRegValue("Favorites", strName)
            Call LoadFavorites()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Items are read by index while the list is unchanged; reloading only after the loop keeps
        ' the indices from shifting mid-deletion.
        For intCtr As Integer = 0 To Me.ListBox1.Items.Count - 1
            Call gFunctions.DelRegValue("Favorites", Me.ListBox1.Items(intCtr))
        Next
        Call LoadFavorites()
    End Sub
#End Region

End Class
