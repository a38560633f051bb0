Imports System.IO
Imports System.Reflection
Imports Grouper_Configuration_Utility
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Drives frmGrouper as a user would: the form shown, its controls found by name, its dialogs answered.
Friend Module FormDriver
    Friend ReadOnly Database As String = Path.Combine(Application.StartupPath, "rugs.mdb")
    Friend Const Defaults As String = "SELECT * FROM default_rugs ORDER BY rug_type, begin_date"
    Friend Const Actives As String = "SELECT * FROM active_rugs ORDER BY rug_type, begin_date"
    ' Makes rugs.mdb refuse to write a State row into active_rugs, as a failing statement would.
    Friend Const Refuse As String = "CREATE TRIGGER refuse BEFORE INSERT ON active_rugs WHEN NEW.rug_type = 'S' BEGIN SELECT RAISE(ABORT, 'refused'); END"

    ' Shows a new frmGrouper over a fresh rugs.mdb, made from the shipped SQL by the build, after
    ' running the given statement on it.
    Friend Function OpenForm(Optional ByVal sql As String = Nothing) As frmGrouper
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rugs.mdb"), Database, True)
        If sql IsNot Nothing Then Query(sql)
        Return ShowForm()
    End Function

    ' Shows a new frmGrouper over rugs.mdb as it is.
    Friend Function ShowForm() As frmGrouper
        Dim form As New frmGrouper()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    Friend Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Clicks a button and answers each dialog it shows, in turn, with the next answer (OK once they
    ' run out); returns what each dialog said.
    Friend Function Click(ByVal form As Form, ByVal button As String, ByVal ParamArray answers() As DialogResult) As List(Of String)
        Dim said As New List(Of String)
        Dim timer As New Timer() With {.Interval = 20}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms
                    If dialog.GetType().Name = "MessageBoxForm" AndAlso dialog.Visible AndAlso dialog.DialogResult = DialogResult.None Then
                        said.Add(CStr(dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog)))
                        dialog.DialogResult = If(said.Count <= answers.Length, answers(said.Count - 1), DialogResult.OK)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Find(Of Button)(form, button).PerformClick()
        timer.Dispose()
        Return said
    End Function

    ' Selects a State row and, through the editors and Update State RUG Options, gives it these dates
    ' and, where one is named, this model.
    Friend Sub SetState(ByVal form As Form, ByVal row As Integer, ByVal begin As String, ByVal [end] As String, Optional ByVal model As String = Nothing)
        Find(Of ListView)(form, "lvState").Items(row).Selected = True
        If model IsNot Nothing Then Find(Of RadioButton)(form, "rb" & model & "State").Checked = True
        Find(Of MaskedTextBox)(form, "txtBeginDateState").Text = begin
        Find(Of MaskedTextBox)(form, "txtEndDateState").Text = [end]
        Click(form, "btnUpdateStateRUGOptions")
    End Sub

    ' The rows of a list, each as "model|method|set|begin|end".
    Friend Function Rows(ByVal form As Form, ByVal list As String) As List(Of String)
        Dim shown As New List(Of String)
        For Each item As ListViewItem In Find(Of ListView)(form, list).Items
            shown.Add(String.Join("|", item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text, item.SubItems(4).Text, item.SubItems(5).Text))
        Next
        Return shown
    End Function

    ' The rows of a query on rugs.mdb, each as its fields joined by "|".
    Friend Function Query(ByVal sql As String) As List(Of String)
        Dim found As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & Database)
            connection.Open()
            Using reader = New SqliteCommand(sql, connection).ExecuteReader()
                While reader.Read()
                    Dim fields(reader.FieldCount - 1) As Object
                    reader.GetValues(fields)
                    found.Add(String.Join("|", fields))
                End While
            End Using
        End Using
        Return found
    End Function
End Module
