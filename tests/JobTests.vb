''' <summary>
''' These tests drive frmGrouper through FormDriver as a user would. Each test opens the form over a
''' fresh copy of rugs.mdb, sets controls by name, and clicks buttons through Click, which answers
''' each message box in turn. The tests then compare the list rows or active_rugs query results.
''' FormDriver turns off test parallelization, so the tests run one at a time over the single
''' rugs.mdb file. Each test disposes the form it showed.
''' </summary>
Public Class JobTests
    <Fact>
    Public Sub StartLoadsBothLists()
        Dim form = OpenForm()
        ' A fresh copy of the database holds three Medicare rows and four State rows, each shown
        ' as model|method|set|begin|end.
        Assert.Equal({"44 Group|Medicare|C01|01/01/1998|12/31/2005", "53 Group|Medicare|C02|01/01/2006|09/30/2010",
                      "53 Group|None|C03|10/01/2010|12/31/9999"}, Rows(form, "lvMedicare"))
        Assert.Equal({"34 Group|Hierarchical|S01|01/01/1998|12/31/2001", "44 Group|Index Maximizing|S02|01/01/2002|12/31/2005",
                      "53 Group|Medicare|S03|01/01/2006|12/31/2009", "53 Group|None|S04|01/01/2010|12/31/9999"}, Rows(form, "lvState"))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SelectingAMedicareRowLoadsItsEditorsAndSets()
        Dim form = OpenForm()
        ' Selecting a row is what fills the editors; nothing else needs clicking.
        Find(Of ListView)(form, "lvMedicare").Items(1).Selected = True
        Assert.True(Find(Of RadioButton)(form, "rb53Medicare").Checked)
        Assert.True(Find(Of RadioButton)(form, "rbCalcMethMedicareMedicare").Checked)
        Assert.Equal("01/01/2006", Find(Of MaskedTextBox)(form, "txtBeginDateMedicare").Text)
        Assert.Equal("09/30/2010", Find(Of MaskedTextBox)(form, "txtEndDateMedicare").Text)
        Dim sets = Find(Of ComboBox)(form, "cmbCMISetMedicare")
        ' The set text keeps its trailing space, so the comparison must include it.
        Assert.Equal({"C02 - 53 Group Medicare "}, sets.Items.Cast(Of String)())
        Assert.Equal(0, sets.SelectedIndex)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub SelectingAStateRowLoadsItsEditorsAndAnotherModelRebuildsTheSets()
        Dim form = OpenForm()
        Find(Of ListView)(form, "lvState").Items(1).Selected = True
        Assert.True(Find(Of RadioButton)(form, "rb44State").Checked)
        Assert.True(Find(Of RadioButton)(form, "rbCalcMethIndexState").Checked)
        Assert.Equal("01/01/2002", Find(Of MaskedTextBox)(form, "txtBeginDateState").Text)
        Assert.Equal("12/31/2005", Find(Of MaskedTextBox)(form, "txtEndDateState").Text)
        Dim sets = Find(Of ComboBox)(form, "cmbCMISetState")
        ' A State row with the 44 model offers the 44 Medicare set as well as the 44 State set.
        Assert.Equal({"C01 - 44 Group Medicare ", "S02 - 44 Group State "}, sets.Items.Cast(Of String)())
        Assert.Equal("S02 - 44 Group State ", sets.SelectedItem)

        ' Changing the model radio rebuilds the sets to those of the new model and selects the
        ' first one.
        Find(Of RadioButton)(form, "rb34State").Checked = True
        Assert.Equal({"S01 - 34 Group State "}, sets.Items.Cast(Of String)())
        Assert.Equal(0, sets.SelectedIndex)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateMedicareWritesTheEditorsIntoTheRow()
        Dim form = OpenForm()
        ' No row is selected here, yet the update lands on row 0.
        Find(Of RadioButton)(form, "rb53Medicare").Checked = True
        Find(Of RadioButton)(form, "rbCalcMethNoneMedicare").Checked = True
        Click(form, "btnUpdateMedicareRugOptions")
        Assert.Equal("53 Group|None|C01|01/01/1998|12/31/2005", Rows(form, "lvMedicare")(0))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub UpdateStateWritesTheEditorsIntoTheRow()
        Dim form = OpenForm()
        Find(Of ListView)(form, "lvState").Items(0).Selected = True
        Find(Of RadioButton)(form, "rb44State").Checked = True
        ' Checking rb44State leaves C01 and S02 in the list, so index 1 picks S02.
        Find(Of ComboBox)(form, "cmbCMISetState").SelectedIndex = 1
        Find(Of RadioButton)(form, "rbCalcMethMedicareState").Checked = True
        Find(Of MaskedTextBox)(form, "txtBeginDateState").Text = "02/03/1998"
        Find(Of MaskedTextBox)(form, "txtEndDateState").Text = "06/30/2001"
        Click(form, "btnUpdateStateRUGOptions")
        Assert.Equal("44 Group|Medicare|S02|02/03/1998|06/30/2001", Rows(form, "lvState")(0))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub AddCopiesTheSelectedStateRowOrReportsNoneSelected()
        Dim form = OpenForm()
        Dim list = Find(Of ListView)(form, "lvState")
        ' The copy of row 2 goes to the end at index 4 and becomes the selection, with no dialog
        ' shown.
        list.Items(2).Selected = True
        Assert.Empty(Click(form, "btnAddState"))
        Assert.Equal(5, list.Items.Count)
        Assert.Equal(Rows(form, "lvState")(2), Rows(form, "lvState")(4))
        Assert.Equal(4, list.SelectedIndices(0))
        Assert.True(Find(Of RadioButton)(form, "rb53State").Checked)

        ' With nothing selected, exactly one message appears, starting with "Error: " and a line
        ' break, and the count stays 5.
        list.SelectedIndices.Clear()
        Dim said = Click(form, "btnAddState")
        Assert.StartsWith("Error: " & vbCrLf, said.Single())
        Assert.Equal(5, list.Items.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedStateRowButNotTheLast()
        Dim form = OpenForm()
        Dim list = Find(Of ListView)(form, "lvState")
        Dim before = Rows(form, "lvState")
        ' Deleting row 2 keeps the other rows in order and moves the selection to row 0.
        list.Items(2).Selected = True
        Assert.Empty(Click(form, "btnDelState"))
        before.RemoveAt(2)
        Assert.Equal(before, Rows(form, "lvState"))
        Assert.Equal(0, list.SelectedIndices(0))

        ' With nothing selected, Delete shows nothing and removes nothing.
        list.SelectedIndices.Clear()
        Assert.Empty(Click(form, "btnDelState"))
        Assert.Equal(3, list.Items.Count)

        ' Each delete reselects row 0, so two clicks take three rows to one, and the third click
        ' is refused.
        list.Items(0).Selected = True
        Click(form, "btnDelState")
        Click(form, "btnDelState")
        Dim said = Click(form, "btnDelState")
        Assert.Equal({"There must be at least one configuration present for the State grouper."}, said)
        Assert.Equal(1, list.Items.Count)
        form.Dispose()
    End Sub

    <Fact>
    Public Sub ValidateAndSaveWritesTheListsOnlyWhenTheAnswerIsYes()
        Dim form = OpenForm()
        ' Row 2 now ends where row 3 begins, so the State ranges stay contiguous and pass the save
        ' check.
        SetState(form, 2, "01/01/2006", "12/31/2007")
        SetState(form, 3, "01/01/2008", "12/31/9999")
        ' Answering No still ends with the failure message, and active_rugs stays equal to
        ' default_rugs.
        Dim said = Click(form, "btnValidate", DialogResult.No)
        Assert.Equal({"Save changes to the grouper options currently displayed?", "The RUG settings could not be saved."}, said)
        Assert.Equal(Query(Defaults), Query(Actives))

        said = Click(form, "btnValidate", DialogResult.Yes)
        Assert.Equal({"Save changes to the grouper options currently displayed?", "The RUG settings were saved successfully."}, said)
        Dim saved = Rows(form, "lvState")
        form.Dispose()
        ' ShowForm skips the copy, so the new form reads what was just saved.
        form = ShowForm()
        Assert.Equal(saved, Rows(form, "lvState"))
        Assert.Equal("53 Group|Medicare|C02|01/01/2006|09/30/2010", Rows(form, "lvMedicare")(1))
        ' The saved 2008-onward State row appears in active_rugs, with the method None stored as
        ' N.
        Assert.Contains("53 Group|S|N|S04|01/01/2008|12/31/9999", Query(Actives))

        ' The trigger aborts any State insert, so saving shows the question, an error naming the
        ' INSERT, and then the failure message.
        Query(Refuse)
        said = Click(form, "btnValidate", DialogResult.Yes)
        Assert.Equal(3, said.Count)
        Assert.StartsWith("Could not save data INSERT", said(1))
        Assert.Equal("The RUG settings could not be saved.", said(2))
        form.Dispose()
    End Sub

    <Fact>
    Public Sub RestoreDefaultsCopiesTheDefaultsOnlyWhenTheAnswerIsYes()
        ' The UPDATE runs on the fresh copy before the form loads, so every State row starts as
        ' Index Maximizing.
        Dim form = OpenForm("UPDATE active_rugs SET calc_type = 'I' WHERE rug_type = 'S'")
        Dim changed = Query(Actives)
        Click(form, "btnRestoreDefaults", DialogResult.No)
        Assert.Equal(changed, Query(Actives))
        Assert.Equal("Index Maximizing", Rows(form, "lvState")(0).Split("|"c)(1))

        ' Yes shows only the question, copies default_rugs over active_rugs, and reloads both
        ' lists.
        Dim said = Click(form, "btnRestoreDefaults", DialogResult.Yes)
        Assert.Equal({"Are you sure that you want to restore all RUG settings to the defaults?"}, said)
        Assert.Equal(Query(Defaults), Query(Actives))
        Assert.Equal("Hierarchical", Rows(form, "lvState")(0).Split("|"c)(1))
        Assert.Equal(3, Rows(form, "lvMedicare").Count)

        ' With State inserts refused, the restore fails and its last message reports it.
        Query(Refuse)
        said = Click(form, "btnRestoreDefaults", DialogResult.Yes)
        Assert.Equal("The default RUG settings could not be restored.", said.Last())
        form.Dispose()
    End Sub

    <Fact>
    Public Sub CloseWithChangesAsksAndNoKeepsTheWindow()
        Dim form = OpenForm()
        ' Answering No to the cancel question leaves the window shown.
        Dim said = Click(form, "btnClose", DialogResult.No)
        Assert.Equal({"Do you want to cancel (and lose changes) ?"}, said)
        Assert.True(form.Visible)
        form.Dispose()
    End Sub
End Class
