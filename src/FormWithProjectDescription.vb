Imports Freelancehunt.MyJSON.Projects
Public Class FormWithProjectDescription
    ''' <summary>
    ''' url and login are filled in by the constructor and read later by the button and key
    ''' handlers, which open pages built from them; id_оголошення is assigned only after a project
    ''' loads successfully.
    ''' </summary>
    Dim url, login, id_оголошення As String
    ''' <summary>
    ''' Gives every control except the WebBrowser the system message-box font, since the page's own
    ''' HTML sets its fonts; when a StatusStrip turns up in the loop, StatusStrip1 is then switched
    ''' to the status-bar font.
    ''' </summary>
    Private Sub ЗадатиШрифтиІКольори()
        For Each Cntrl As Control In Controls
            If TypeOf Cntrl Is WebBrowser Then
            Else
                Cntrl.Font = System.Drawing.SystemFonts.MessageBoxFont
                If TypeOf Cntrl Is StatusStrip Then StatusStrip1.Font = SystemFonts.StatusFont
            End If
        Next
    End Sub
    Sub New(ByVal id As String)
        ' With a null or empty id the constructor returns before any controls are created or data
        ' is requested.
        If String.IsNullOrEmpty(id) Then Return
        InitializeComponent()
        ЗадатиШрифтиІКольори()
        ' Subscribing here lets the fonts be reapplied when the user changes Windows display
        ' preferences.
        AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged,
            AddressOf UserPreferenceChanged_Event_handler
        Dim data As String
        ' The wait cursor covers only the blocking download; an empty reply closes the form before
        ' any parsing.
        Cursor = Cursors.WaitCursor
        data = FreelancehuntAPI.ЗавантажитиДаніПроВказанеОголошення(id)
        Cursor = Cursors.Default
        If String.IsNullOrEmpty(data) Then
            Close()
            Return
        End If
        ' The JSON text is turned into UTF-8 bytes and read through DataContractJsonSerializer
        ' into the ProjectDetails object tree.
        Dim serializer As New Runtime.Serialization.Json.DataContractJsonSerializer(
        GetType(ProjectDetails))
        Dim Project As ProjectDetails =
             serializer.ReadObject(
                  New IO.MemoryStream(
                      System.Text.Encoding.UTF8.GetBytes(
                          data
                      )))
        Text = Project.data.attributes.name
        ToolStripStatusLabel1.Text = Project.data.attributes.employer.login
        login = Project.data.attributes.employer.login
        ' Budget is optional, so its label stays hidden when absent; Trim drops the trailing space
        ' when currency is empty, e.g. amount 500 with currency "UAH" gives "500 UAH".
        If Not IsNothing(Project.data.attributes.budget) Then
            With ToolStripStatusLabel2
                .Visible = True
                .Text = Trim(Project.data.attributes.budget.amount &
                                      " " & Project.data.attributes.budget.currency)
            End With
        End If
        If Not String.IsNullOrEmpty(Project.data.attributes.status.name) Then
            With ToolStripStatusLabel3
                .Visible = True
                .Text = Дізнатися_status(Project.data.attributes.status)
            End With
        End If
        If Not String.IsNullOrEmpty(Project.data.attributes.expired_at) Then
            Dim dat As Date
            ' The expiry label appears only when the text parses as a date, and it is shown in the
            ' current culture's format.
            If Date.TryParse(Project.data.attributes.expired_at, dat) Then
                With ToolStripStatusLabel4
                    .Visible = True
                    .Text = dat.ToString
                End With
            End If
        End If
        If Not String.IsNullOrEmpty(Project.data.attributes.safe_type) Then
            With ToolStripStatusLabel6
                .Visible = True
                .Text = Дізнатися_safe_type(Project.data.attributes.safe_type)
            End With
        End If
        ' The project's web address is kept for Button1 and F1; assigning DocumentText loads the
        ' description HTML and later raises DocumentCompleted.
        url = Project.data.links.self.web
        WebBrowser1.DocumentText = Project.data.attributes.description_html
        id_оголошення = id
    End Sub
    Private Sub UserPreferenceChanged_Event_handler(ByVal sender As Object,
         ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        ' Only the Window category triggers a font refresh; other preference changes are ignored.
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            ЗадатиШрифтиІКольори()
        End If
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Call Glb.OpenInBrowser(url)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' The employer page address is formed by placing login between the employer path and
        ' ".html".
        Call Glb.OpenInBrowser("https://freelancehunt.com/employer/" & login & ".html")
    End Sub
    Private Sub FormWithProjectDescription_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' F1 and F2 act only without modifiers, mirroring Button1 and Button2.
        If e.KeyCode = Keys.F1 And e.Modifiers = Keys.None Then
            e.Handled = True
            Call Glb.OpenInBrowser(url)
        End If
        If e.KeyCode = Keys.F2 And e.Modifiers = Keys.None Then
            e.Handled = True
            Call Glb.OpenInBrowser("https://freelancehunt.com/employer/" & login & ".html")
        End If
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(sender As Object, e As WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Dim d As HtmlDocument = WebBrowser1.Document
        ' The same shortcuts are attached to the HTML body so they also work while the page has
        ' focus; this runs each time a document finishes loading.
        AddHandler d.Body.KeyUp, AddressOf WebBrowser1_KeyUp
    End Sub
    Private Sub WebBrowser1_KeyUp(sender As Object, e As HtmlElementEventArgs)
        If e.KeyPressedCode = Keys.F1 And Not e.CtrlKeyPressed _
            And Not e.ShiftKeyPressed And Not e.AltKeyPressed Then
            Call Glb.OpenInBrowser(url)
        End If
        If e.KeyPressedCode = Keys.F2 And Not e.CtrlKeyPressed And Not e.ShiftKeyPressed _
            And Not e.AltKeyPressed Then
            Call Glb.OpenInBrowser("https://freelancehunt.com/employer/" & login & ".html")
        End If
    End Sub
    ''' <summary>
    ''' Maps the three known safe_type codes to Ukrainian labels; any other value is returned
    ''' unchanged.
    ''' </summary>
    Private Function Дізнатися_safe_type(ByVal safe_type As String) As String
        Дізнатися_safe_type = safe_type
        Select Case safe_type
            Case "employer"
                Дізнатися_safe_type = "Комісію опплачує замовник"
            Case "person"
                Дізнатися_safe_type = "Комісію оплачує виконавець"
            Case "employer_cashless"
                Дізнатися_safe_type = "Бізнес сейф"
        End Select
    End Function
    ''' <summary>
    ''' Starts from the status name sent by the server and replaces it with a fixed Ukrainian label
    ''' for ids 11, 13, 14, 21, 22, 23, 32 and 33; for example id 14 returns "Виконується", while
    ''' any other id keeps status.name.
    ''' </summary>
    Private Function Дізнатися_status(ByVal status As Status) As String
        Дізнатися_status = status.name
        Select Case status.id
            Case 22
                Дізнатися_status = "Закрито без виконання"
            Case 23
                Дізнатися_status = "Минув час актуальності"
            Case 32
                Дізнатися_status = "Закрито користувачами"
            Case 33
                Дізнатися_status = "Закрито адміністрацією"
            Case 11
                Дізнатися_status = "Прийом ставок"
            Case 13
                Дізнатися_status = "Погодження умов"
            Case 14
                Дізнатися_status = "Виконується"
            Case 21
                Дізнатися_status = "Завершено"
        End Select
    End Function
End Class
