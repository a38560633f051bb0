' The rules of Save_Check and of the calculation method codes, through Validate and Save.
Public Class RuleTests
    ''' <summary>
    ''' Each case edits one State row and then validates. The expected messages hold no save
    ''' question, so the check fails before asking, and active_rugs is left unchanged. For example,
    ''' row 1 set to 01/01/2002 - 12/31/2009 overlaps row 2 (01/01/2006 - 12/31/2009) and yields two
    ''' messages. Row 1 starting 01/01/2003 leaves a gap after row 0 ends 12/31/2001.
    ''' </summary>
    <Theory>
    <InlineData(1, "13/45/2002", "12/31/2005", Nothing, "Invalid begin date:  13/45/2002")>
    <InlineData(0, "01/01/1997", "12/31/1997", Nothing, "A begin date (01/01/1997) cannot be before 01/01/1998.|An end date (12/31/1997) cannot be before 01/01/1998.|There must be a grouper specified for a begin date of 01/01/1998.")>
    <InlineData(1, "01/01/2002", "01/01/2002", Nothing, "The begin date (01/01/2002) cannot be after the end date (01/01/2002).")>
    <InlineData(3, "01/01/2010", "12/31/2030", Nothing, "There must be a grouper specified for an end date of 12/31/9999.")>
    <InlineData(1, "01/01/2002", "12/31/2009", Nothing, "A begin date (01/01/2006) cannot be within the date range of another grouper record (01/01/2002 - 12/31/2009).|An end date (12/31/2009) cannot be within the date range of another grouper record (01/01/2002 - 12/31/2009).")>
    <InlineData(1, "01/01/2003", "12/31/2005", Nothing, "The grouper has not been configured for all applicable date ranges, e.g. 01/01/2002")>
    <InlineData(1, "01/01/2002", "12/31/2005", "53", "The 53 group model cannot be used before 01/01/2006.")>
    Public Sub SaveCheckRefusesAnInvalidStateList(ByVal row As Integer, ByVal begin As String, ByVal [end] As String, ByVal model As String, ByVal messages As String)
        Dim form = OpenForm()
        Dim before = Query(Actives)
        SetState(form, row, begin, [end], model)
        Dim said = Click(form, "btnValidate")
        ' The check's own messages come first, in order, followed by the general failure message.
        Assert.Equal(messages.Split("|"c).Concat({"The RUG settings could not be saved."}), said)
        Assert.Equal(before, Query(Actives))
        form.Dispose()
    End Sub

    ''' <summary>
    ''' Each method radio saved on row 1 must load back under the same method name.
    ''' </summary>
    <Theory>
    <InlineData("Medicare", "rbCalcMethMedicareState")>
    <InlineData("Hierarchical", "rbCalcMethHierState")>
    <InlineData("Index Maximizing", "rbCalcMethIndexState")>
    <InlineData("None", "rbCalcMethNoneState")>
    Public Sub AStateRowSavedWithEachMethodLoadsBackWithIt(ByVal method As String, ByVal button As String)
        Dim form = OpenForm()
        Find(Of ListView)(form, "lvState").Items(1).Selected = True
        Find(Of RadioButton)(form, button).Checked = True
        Click(form, "btnUpdateStateRUGOptions")
        ' Yes answers the save question so the row is written before the form is rebuilt.
        Click(form, "btnValidate", DialogResult.Yes)
        form.Dispose()
        ' ShowForm reopens over the saved file rather than a fresh copy.
        form = ShowForm()
        Assert.Equal(method, Rows(form, "lvState")(1).Split("|"c)(1))
        form.Dispose()
    End Sub
End Class
