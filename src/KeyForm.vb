''' <summary>
''' A dialog whose controls use the system message-box font.
''' </summary>
Public Class KeyForm
    Public Sub New()
        Font = SystemFonts.MessageBoxFont
        InitializeComponent()
    End Sub
End Class
