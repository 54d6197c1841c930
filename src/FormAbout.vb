''' <summary>
''' Shows the application's title, version and description from the assembly info, in the system
''' message-box font.
''' </summary>
Public Class FormAbout
    Public Sub New()
        Font = SystemFonts.MessageBoxFont
        InitializeComponent()
    End Sub

    Private Sub FormAbout_Load(sender As Object, e As EventArgs) Handles Me.Load
        With My.Application.Info
            Label1.Text = .Title
            Label2.Text = "Версія " & .Version.ToString
            Label3.Text = .Description
        End With
    End Sub
End Class
