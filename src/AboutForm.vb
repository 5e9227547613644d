''' <summary>
''' Shows a fixed about box: the load handler builds the program name, version, warranty notice and
''' contact lines into one string for Label1, and the button only closes the form.
''' </summary>
Public Class AboutForm

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Closing is the only action here, since the form holds no state of its own.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' vbCrLf breaks the label text into lines.
    ''' </summary>
    Private Sub AboutForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim txt As String
        txt = "HTTP File Explorer" & vbCrLf
        txt &= "Version 1.5" & vbCrLf
        txt &= "Copyright (c) 2005 NORTHWIND SAMPLE SOFTWARE" & vbCrLf
        ' A bare vbCrLf adds an empty line between the heading block and the notice.
        txt &= vbCrLf
        txt &= "Use of this product provides no warranty and the user accepts all responsibility regarding proper use. NORTHWIND SAMPLE SOFTWARE or any of its affiliates may not be held liable for any damages incurred through the use of this product." & vbCrLf
        txt &= vbCrLf
        txt &= "This is Freeware." & vbCrLf
        txt &= "If you love it and want to give feedback send emails to: software@northwind-sample.example" & vbCrLf
        txt &= "If you are experiencing errors and would like to report them send an email to: support@northwind-sample.example"
        Label1.Text = txt
    End Sub
End Class
