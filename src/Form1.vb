Imports System.IO
Imports System.Runtime.Serialization.Json
Imports System.Text
Imports Freelancehunt.MyJSON.Projects

''' <summary>Пошук оголошень за навичками</summary>
Public Class Form1
    ''' <summary>
    ''' Last page parsed by ЗавантажитиСторінку; the Button2 and Button3 handlers follow its
    ''' links.prev and links.next, which that method checks before it enables those buttons.
    ''' </summary>
    Private сторінка As Projects
    Public Sub New()
        ' Set before InitializeComponent so that controls which set no font of their own inherit
        ' the system icon-title font from the start.
        Font = SystemFonts.IconTitleFont
        InitializeComponent()

        ' The handler re-reads that font when Windows appearance settings change; other preference
        ' categories are ignored.
        AddHandler Microsoft.Win32.SystemEvents.UserPreferenceChanged, AddressOf UserPreferenceChanged_Event_handler
        ' MDIForm here is the Visual Basic default instance, so each search window opens as a
        ' child inside the main window.
        MdiParent = MDIForm
    End Sub
    Private Sub UserPreferenceChanged_Event_handler(ByVal sender As Object, ByVal e As Microsoft.Win32.UserPreferenceChangedEventArgs)
        If e.Category = Microsoft.Win32.UserPreferenceCategory.Window Then
            Font = SystemFonts.IconTitleFont
        End If
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' An empty or missing answer ends the load with an empty skill list; no error is shown
        ' from here.
        Dim s As String = FreelancehuntAPI.Навички
        If String.IsNullOrEmpty(s) Then Exit Sub
        Dim ser As New DataContractJsonSerializer(GetType(MyJSON.Skills.Skills))
        Dim навички As MyJSON.Skills.Skills = ser.ReadObject(New MemoryStream(Encoding.UTF8.GetBytes(s)))
        If IsNothing(навички.data) Then Exit Sub
        For Each навичка As MyJSON.Skills.Skill In навички.data
            ' The skill id rides in Tag; Шукати joins the ids of checked items into the filter.
            ListView2.Items.Add(New ListViewItem(навичка.name) With {.Tag = навичка.id})
        Next
    End Sub
    ''' <summary>Оголошення з відміченими навичками; без відмічених - усі</summary>
    Private Sub Шукати()
        Dim ids As New List(Of String)
        For Each item As ListViewItem In ListView2.CheckedItems
            ids.Add(item.Tag.ToString)
        Next
        ' For checked skills with ids 3 and 7 the request becomes projects?filter[skill_id]=3,7.
        If ids.Count > 0 Then
            ЗавантажитиСторінку("projects?filter[skill_id]=" & String.Join(",", ids))
        Else
            ЗавантажитиСторінку("projects")
        End If
    End Sub
    ''' <summary>запит - шлях від адреси API або повне посилання сторінки з links</summary>
    Private Sub ЗавантажитиСторінку(запит As String)
        ' Links in a page are full addresses; removing the APIUrl prefix turns one back into a
        ' path, so both kinds of argument reach Оголошення alike.
        Dim s As String = FreelancehuntAPI.Оголошення(запит.Replace(My.Settings.APIUrl, String.Empty))
        ' On failure the list and сторінка keep the previous page.
        If String.IsNullOrEmpty(s) Then Exit Sub
        Dim ser As New DataContractJsonSerializer(GetType(Projects))
        сторінка = ser.ReadObject(New MemoryStream(Encoding.UTF8.GetBytes(s)))
        With ListView1
            .BeginUpdate()
            .Items.Clear()
            For Each p As Project In сторінка.data
                Dim item As New ListViewItem(p.attributes.name) With {.Tag = p}
                ' An empty cell for a missing employer keeps the budget in the third column.
                item.SubItems.Add(If(IsNothing(p.attributes.employer), String.Empty, p.attributes.employer.login))
                If Not IsNothing(p.attributes.budget) Then
                    ' Trim drops the edge space when a part is empty, e.g. 500 and UAH give "500
                    ' UAH"; with no budget no third cell is added.
                    item.SubItems.Add(Trim(p.attributes.budget.amount & " " & p.attributes.budget.currency))
                End If
                .Items.Add(item)
            Next
            .EndUpdate()
        End With
        ' Each button is enabled only when the page has a link in its direction.
        Button2.Enabled = Not IsNothing(сторінка.links) AndAlso Not String.IsNullOrEmpty(сторінка.links.prev)
        Button3.Enabled = Not IsNothing(сторінка.links) AndAlso Not String.IsNullOrEmpty(сторінка.links.next)
    End Sub
    Private Sub ВідкритиОголошення(p As Project)
        Dim f As New FormWithProjectDescription(p.id.ToString)
        ' FormWithProjectDescription can dispose itself in its constructor when loading fails, and
        ' a disposed form can't be shown.
        If Not f.IsDisposed Then f.Show()
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Шукати()
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ЗавантажитиСторінку(сторінка.links.prev)
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ЗавантажитиСторінку(сторінка.links.next)
    End Sub
    Private Sub ListView2_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView2.KeyUp
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then Шукати()
    End Sub
    Private Sub ListView1_KeyUp(sender As Object, e As KeyEventArgs) Handles ListView1.KeyUp
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None Then ВідкритиОголошення(ListView1.SelectedItems(0).Tag)
    End Sub
    Private Sub ListView1_MouseClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseClick
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        Dim p As Project = ListView1.SelectedItems(0).Tag
        ' Right click opens the project's web page in the browser; left click opens its
        ' description form.
        If e.Button = MouseButtons.Right Then
            Glb.OpenInBrowser(p.links.self.web)
        ElseIf e.Button = MouseButtons.Left Then
            ВідкритиОголошення(p)
        End If
    End Sub
End Class
