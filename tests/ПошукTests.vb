Imports Freelancehunt.My

Public Class ПошукTests

    ''' <summary>
    ''' Titles in ListView1's display order, for comparing whole pages at once.
    ''' </summary>
    Private Shared Function Назви(f As Freelancehunt.Form1) As String()
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text).ToArray()
    End Function

    <Fact>
    Sub J8_ПошукЗаНавичкоюПосторінковоІВідкриттяОголошення()
        НаUI(Sub()
                 Dim головне As Freelancehunt.MDIForm = MyProject.Forms.MDIForm
                 головне.Show()
                 головне.ПошукToolStripMenuItem.PerformClick()
                 Dim f As Freelancehunt.Form1 = MyProject.Forms.Form1
                 ' The search window must open as a child of the main window.
                 Assert.Same(головне, f.MdiParent)
                 Assert.Equal({"PHP", "JavaScript", "Дизайн сайтів"}, f.ListView2.Items.Cast(Of ListViewItem).Select(Function(x) x.Text))
                 f.ListView2.Items(0).Checked = True
                 ' Searching with only the first skill checked must return a first page of three
                 ' projects, with title, login and budget columns.
                 f.Button1.PerformClick()
                 Assert.Equal({"Сайт для кав'ярні", "Інтернет-магазин одягу", "Модуль оплати для CMS"}, Назви(f))
                 Assert.Equal({"Сайт для кав'ярні", "olena_k", "5000 UAH"}, f.ListView1.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text))
                 ' Button2 goes back and is off on the first page; Button3 goes forward and turns
                 ' off on the last.
                 Assert.False(f.Button2.Enabled)
                 f.Button3.PerformClick()
                 Assert.Equal({"Парсер цін"}, Назви(f))
                 Assert.False(f.Button3.Enabled)
                 f.Button2.PerformClick()
                 Assert.Equal(3, f.ListView1.Items.Count)
                 f.ListView1.Items(2).Selected = True
                 Натиснути(f.ListView1, Keys.Enter)
                 ' Enter on the third row must open a description window titled by that project.
                 Assert.Contains(Application.OpenForms.Cast(Of Form), Function(x) x.Text = "Модуль оплати для CMS")
                 Клацнути(f.ListView1, MouseButtons.Right)
                 ' The right click above must open the selected project's page in the browser.
                 Assert.True(ВідкритоВБраузері("https://freelancehunt.com/project/104.html"))
             End Sub)
    End Sub

    <Fact>
    Sub J8_БезНавичокЗнаходитьУсіОголошенняПосторінково()
        НаUI(Sub()
                 MyProject.Forms.MDIForm.Show()
                 Dim f As Freelancehunt.Form1 = MyProject.Forms.Form1
                 f.Show()
                 Натиснути(f.ListView2, Keys.Enter)
                 ' Enter on the skills list with none checked searches everything, again three per
                 ' page.
                 Assert.Equal(3, f.ListView1.Items.Count)
                 f.Button3.PerformClick()
                 Assert.Equal({"Модуль оплати для CMS", "Лендінг для конференції", "Парсер цін"}, Назви(f))
                 Assert.False(f.Button3.Enabled)
             End Sub)
    End Sub
End Class
