' Loads grouper configuration rows from the Jet database rugs.mdb in the startup folder into two
' list views, one for rug_type 'M' and one for 'S', and lets the user edit, add, delete and save
' them. Selecting a row copies its columns into radio buttons, a CMI set combo box and date text
' boxes, and the update buttons copy those editors back into the selected row. Nothing reaches the
' database until Validate runs Save_Check over the State list and UpdateRUGsDB replaces every
' active_rugs row. Reads go through OpenRecordset and writes through TransactionExecute, and each
' call opens its own connection. ChangesMade is shared by all the edit handlers and decides
' whether Close and Save_Check ask the user first.
Imports System.Data.OleDb

Public Class frmGrouper

    'Set the connection strings for the databases.
    Private ModuleRUGSConn As String = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                                "User ID=Admin;" & _
                                    "Data Source=" & System.Windows.Forms.Application.StartupPath & "\rugs.mdb"

    ''' <summary>
    ''' Read only by TransactionExecute. When True, a failed statement shows a message box. When
    ''' False, the error handler resumes at the statement after the one that failed.
    ''' </summary>
    Private ShowErrors As Boolean = True
    ''' <summary>
    ''' Dirty flag. Adding, deleting, updating and every editor change event set it to True. It goes
    ''' back to False only after btnValidate saves successfully. btnClose and Save_Check read it to
    ''' decide whether to ask the user a question.
    ''' </summary>
    Private ChangesMade As Boolean = False

    ''' <summary>
    ''' Fills a single table named "BASE", and every caller in this form indexes the result by that
    ''' name. On failure it shows the SQL and the error, then returns Nothing. The refresh methods
    ''' reach .Tables on that result, so a failed load also surfaces as a second, caught error
    ''' message there.
    ''' </summary>
    Public Function OpenRecordset(ByVal locsql As String, ByVal locconnect As String) As DataSet
        'Opens the RUGS.MDB database and returns a dataset containing all
        'of the records.
        Dim theDataSet As New DataSet
        Dim theConnection As New OleDbConnection(locconnect)
        Dim theAdapter As New OleDbDataAdapter
        Dim theCommand As New OleDbCommand

        Try
            theConnection.Open()
            theCommand.CommandText = locsql
            theCommand.Connection = theConnection
            theAdapter.SelectCommand = theCommand
            theAdapter.Fill(theDataSet, "BASE")
            theConnection.Close()
            theCommand.Dispose()
            theAdapter.Dispose()
            ' Only the local reference is cleared on the next line. The caller still holds the
            ' returned DataSet.
            OpenRecordset = theDataSet
            theDataSet = Nothing
        Catch ex As Exception
            MsgBox("Error in OpenRecordset - the DataSet could not be loaded:" & _
            vbCrLf & locsql & vbCrLf & ex.Message)
            theConnection.Close()
            theCommand.Dispose()
            theAdapter.Dispose()
            OpenRecordset = Nothing
            theDataSet.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Runs one statement that returns no rows, on a fresh connection. Failure is reported through
    ''' a message box and returns False.
    ''' </summary>
    Function TransactionExecute(ByVal theconnect As String, ByVal theSQL As String) As Boolean
        'Used for methods with no output.  Executes database updates, appends, deletes,
        'and creates.
        Dim theconn As System.Data.OleDb.OleDbConnection = _
                        New System.Data.OleDb.OleDbConnection(theconnect)
        ' The function returns True only by reaching the assignment before Exit Function. The
        ' error path falls off the end, so it returns the default value False.
        Dim thecommand As New System.Data.OleDb.OleDbCommand

        'Attempt the running of the SQL statement if an error occurs, display 
        'the error message and end the subroutine
        On Error GoTo ReportErr

        thecommand.Connection = theconn
        thecommand.CommandText = theSQL
        thecommand.Connection.Open()

        thecommand.ExecuteNonQuery()

        theconn.Close()
        thecommand.Dispose()
        TransactionExecute = True
        Exit Function

ReportErr:
        ' With ShowErrors True, the message is shown and execution falls through to the cleanup
        ' below, leaving the result False.
        If ShowErrors Then
            MsgBox("Could not save data " & theSQL & vbCrLf & "Error:  " & Err.Description & vbCrLf & "Error number: " & Trim(Str(Err.Number)))
        Else
            Resume Next
        End If
        theconn.Close()
        thecommand.Dispose()
    End Function

    ''' <summary>
    ''' Rebuilds the Medicare list from scratch. Each item has an empty first column and five
    ''' subitems in this order: model, calc-method text, CMI set, begin date, end date. The
    ''' selection handlers, the update buttons and UpdateRUGsDB all address columns by these indexes
    ''' 1 to 5.
    ''' </summary>
    Private Sub RefreshMedicareList(ByVal locSQL As String)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lvMedicare.Items.Clear()

        Dim locBeginDate As String = Nothing
        Dim locCMISet As String = Nothing
        Dim locCalcCode As String = Nothing
        Dim locCalcText As String = Nothing
        Dim locEndDate As String = Nothing
        Dim locModel As String = Nothing

        ' VB string comparison treats Nothing and "" as equal, so an empty string also selects the
        ' default query. Every caller in this form passes Nothing.
        If locSQL = Nothing Then _
          locSQL = "SELECT * FROM active_rugs WHERE rug_type = 'M' ORDER BY begin_date"

        Try
            Dim theresult As System.Data.DataSet = OpenRecordset(locSQL, ModuleRUGSConn)

            ' An empty result leaves the list empty with nothing selected, so the editors keep
            ' whatever they showed before.
            If theresult.Tables("BASE").Rows.Count > 0 Then

                lvMedicare.BeginUpdate()
                Dim addedItems As New ArrayList

                Dim theRow As System.Data.DataRow
                Dim rowIndex As Integer

                For rowIndex = 0 To theresult.Tables("BASE").Rows.Count - 1
                    theRow = theresult.Tables("BASE").Rows(rowIndex)

                    locModel = theRow("RUG_MODEL").ToString 'the model
                    locCalcCode = theRow("CALC_TYPE").ToString  'the calculation method

                    ' Turns the stored one-letter code into the display text that UpdateRUGsDB
                    ' later turns back into a code. locCalcText is declared outside the loop, so a
                    ' code not listed here keeps the previous row's text, or Nothing on the first
                    ' row.
                    Select Case locCalcCode
                        Case "M"
                            locCalcText = "Medicare"
                        Case "H"
                            locCalcText = "Hierarchical"
                        Case "I"
                            locCalcText = "Index Maximizing"
                        Case "N"
                            locCalcText = "None"
                    End Select
                    locCMISet = theRow("CMI_SET").ToString    'the CMI set
                    locBeginDate = theRow("BEGIN_DATE").ToString
                    locEndDate = theRow("END_DATE").ToString

                    ' CStr(Nothing) gives the first column empty text. resizeColumns gives that
                    ' column width 0, so only the subitems are visible.
                    Dim theitem As New System.Windows.Forms.ListViewItem(CStr(Nothing))
                    With theitem
                        .SubItems.Add(locModel)
                        .SubItems.Add(locCalcText)
                        .SubItems.Add(locCMISet)
                        .SubItems.Add(locBeginDate)
                        .SubItems.Add(locEndDate)
                    End With
                    addedItems.Add(theitem)
                    theitem = Nothing
                    theRow = Nothing
                Next
                theresult.Dispose()

                'add the new items to the listview
                Dim newItems() As System.Windows.Forms.ListViewItem
                ' Items are collected first and added with a single AddRange between BeginUpdate
                ' and EndUpdate, so the list redraws once instead of once per row.
                newItems = addedItems.ToArray(GetType(System.Windows.Forms.ListViewItem))
                lvMedicare.Items.AddRange(newItems)

                lvMedicare.EndUpdate()
                newItems = Nothing
                addedItems = Nothing

                ' Selecting the first row raises lvMedicare_SelectedIndexChanged, which fills the
                ' Medicare editors and reloads the CMI set combo for that row.
                lvMedicare.Items.Item(0).Selected = True
            Else
                theresult.Dispose()
            End If
        Catch errors As Exception
            MessageBox.Show("Error: " & vbCrLf & errors.Message)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Same procedure as RefreshMedicareList, but for rug_type 'S' rows and the State list. Its
    ''' rows can carry any of the four calc-method codes.
    ''' </summary>
    Private Sub RefreshStateList(ByVal locSQL As String)

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lvState.Items.Clear()

        Dim locBeginDate As String = Nothing
        Dim locCMISet As String = Nothing
        Dim locCalcCode As String = Nothing
        Dim locCalcText As String = Nothing
        Dim locEndDate As String = Nothing
        Dim locModel As String = Nothing

        If locSQL = Nothing Then _
         locSQL = "SELECT * FROM active_rugs WHERE rug_type = 'S' ORDER BY begin_date"

        Try
            Dim theresult As System.Data.DataSet = OpenRecordset(locSQL, ModuleRUGSConn)
            If theresult.Tables("BASE").Rows.Count > 0 Then

                lvState.BeginUpdate()

                Dim addedItems As New ArrayList

                Dim theRow As System.Data.DataRow
                Dim rowIndex As Integer
                For rowIndex = 0 To theresult.Tables("BASE").Rows.Count - 1
                    theRow = theresult.Tables("BASE").Rows(rowIndex)

                    locModel = theRow("RUG_MODEL").ToString 'the model
                    locCalcCode = theRow("CALC_TYPE").ToString  'the calculation method

                    Select Case locCalcCode
                        Case "M"
                            locCalcText = "Medicare"
                        Case "H"
                            locCalcText = "Hierarchical"
                        Case "I"
                            locCalcText = "Index Maximizing"
                        Case "N"
                            locCalcText = "None"
                    End Select

                    locCMISet = theRow("CMI_SET").ToString    'the CMI set
                    locBeginDate = theRow("BEGIN_DATE").ToString
                    locEndDate = theRow("END_DATE").ToString

                    Dim theitem As New System.Windows.Forms.ListViewItem(CStr(Nothing))
                    With theitem
                        .SubItems.Add(locModel)
                        .SubItems.Add(locCalcText)
                        .SubItems.Add(locCMISet)
                        .SubItems.Add(locBeginDate)
                        .SubItems.Add(locEndDate)
                    End With

                    addedItems.Add(theitem)
                    theitem = Nothing
                    theRow = Nothing

                Next

                theresult.Dispose()

                Dim newItems() As System.Windows.Forms.ListViewItem
                newItems = addedItems.ToArray(GetType(System.Windows.Forms.ListViewItem))
                lvState.Items.AddRange(newItems)
                lvState.EndUpdate()
                newItems = Nothing
                addedItems = Nothing
                ' Raises lvState_SelectedIndexChanged. That handler sets the State radio buttons,
                ' whose CheckedChanged handlers set ChangesMade, so loading the list can already
                ' mark the form as changed.
                lvState.Items.Item(0).Selected = True
            Else
                theresult.Dispose()
            End If
        Catch errors As Exception
            MessageBox.Show("Error: " & vbCrLf & errors.Message)
        End Try

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub frmGrouper_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Handles the loading of the form.
        With Me.lvMedicare
            .Items.Clear()
            ' The six columns match the item layout the refresh methods build: the hidden "A#"
            ' column, then subitems 1 to 5.
            .Columns.Add("A#", 15, HorizontalAlignment.Left)
            .Columns.Add("Model", 60, HorizontalAlignment.Left)
            .Columns.Add("Calc Method", 175, HorizontalAlignment.Left)
            .Columns.Add("CMI Set", 40, HorizontalAlignment.Left)
            .Columns.Add("Begin Date", 85, HorizontalAlignment.Left)
            .Columns.Add("End Date", 85, HorizontalAlignment.Left)
        End With

        With lvState
            .Items.Clear()
            .Columns.Add("A#", 15, HorizontalAlignment.Left)
            .Columns.Add("Model", 60, HorizontalAlignment.Left)
            .Columns.Add("Calc Method", 175, HorizontalAlignment.Left)
            .Columns.Add("CMI Set", 40, HorizontalAlignment.Left)
            .Columns.Add("Begin Date", 85, HorizontalAlignment.Left)
            .Columns.Add("End Date", 85, HorizontalAlignment.Left)
        End With

        ' Widths are computed from the list widths at this moment. Nothing else in this form calls
        ' resizeColumns, so later resizing of the form does not change them.
        resizeColumns()

        ' Medicare is loaded first. Each refresh selects its first row, which fires that list's
        ' selection handler.
        RefreshMedicareList(Nothing)
        RefreshStateList(Nothing)
    End Sub

    ''' <summary>
    ''' Sets each column to a fixed share of the list width: 0, 0.16, 0.35, 0.13, 0.17 and 0.17,
    ''' which together use 98% of the width. For a width of 500 that gives 0, 80, 175, 65, 85 and
    ''' 85. maxsize is an Integer, so the fractional products are rounded, and any column past the
    ''' sixth would get width 1.
    ''' </summary>
    Private Sub resizeColumns()
        Dim i As Integer
        Dim maxsize As Integer

        With lvMedicare
            For i = 0 To lvMedicare.Columns.Count - 1
                maxsize = 1
                If i = 0 Then maxsize = 0  'first column so reserve no space on left
                If i = 1 Then maxsize = 0.16 * .Width
                If i = 2 Then maxsize = 0.35 * .Width
                If i = 3 Then maxsize = 0.13 * .Width
                If i = 4 Then maxsize = 0.17 * .Width
                If i = 5 Then maxsize = 0.17 * .Width
                .Columns(i).Width = maxsize
            Next i
        End With

        With lvState
            For i = 0 To lvState.Columns.Count - 1
                maxsize = 1
                If i = 0 Then maxsize = 0  'first column so reserve no space on left
                If i = 1 Then maxsize = 0.16 * .Width
                If i = 2 Then maxsize = 0.35 * .Width
                If i = 3 Then maxsize = 0.13 * .Width
                If i = 4 Then maxsize = 0.17 * .Width
                If i = 5 Then maxsize = 0.17 * .Width
                .Columns(i).Width = maxsize
            Next
        End With

    End Sub

    Private Sub lvMedicare_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvMedicare.SelectedIndexChanged

        ' SelectedIndexChanged also fires when the selection is cleared, for example while the
        ' list is rebuilt. The count check skips that case.
        If lvMedicare.SelectedItems.Count > 0 Then
            lvMedicare.SelectedItems.Item(0).EnsureVisible()

            Dim rugmodel As String

            rugmodel = lvMedicare.SelectedItems(0).SubItems(1).Text  'get the model

            ' Only the exact texts "53 Group", "44 Group" and "34 Group" move a radio button. Any
            ' other model text leaves the previous choice checked.
            Select Case Trim(rugmodel)  'figure out which model def to use to look up cmi set
                Case "53 Group"
                    rb53Medicare.Checked = True
                Case "44 Group"
                    rb44Medicare.Checked = True
                Case "34 Group"
                    rb34Medicare.Checked = True
            End Select

            Dim calcmeth As String
            calcmeth = lvMedicare.SelectedItems(0).SubItems(2).Text 'get the calc method

            ' The Medicare editor offers only two methods. A row showing any other text leaves the
            ' radio buttons as they were.
            Select Case Trim(calcmeth)
                Case "Medicare"
                    rbCalcMethMedicareMedicare.Checked = True
                Case "None"
                    rbCalcMethNoneMedicare.Checked = True
            End Select

            ' Passes the full model text, such as "44 Group", which RefreshCMISet matches inside
            ' SETNAME. The Medicare branch of RefreshCMISet also reads this row's begin date from
            ' the selection, so this call must run while the row is still selected.
            RefreshCMISet("MEDICARE", rugmodel, lvMedicare.SelectedItems(0).SubItems(3).Text)

            txtBeginDateMedicare.Text = lvMedicare.SelectedItems(0).SubItems(4).Text
            txtEndDateMedicare.Text = lvMedicare.SelectedItems(0).SubItems(5).Text
        End If
    End Sub

    Private Sub lvState_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvState.SelectedIndexChanged

        If lvState.SelectedItems.Count > 0 Then
            lvState.SelectedItems.Item(0).EnsureVisible()

            Dim rugmodel As String

            rugmodel = lvState.SelectedItems(0).SubItems(1).Text  'get the model

            ' Checking a State radio button fires its CheckedChanged handler, which rebuilds the
            ' CMI combo with no set chosen and sets ChangesMade.
            Select Case Trim(rugmodel)
                Case "53 Group"
                    rb53State.Checked = True
                Case "44 Group"
                    rb44State.Checked = True
                Case "34 Group"
                    rb34State.Checked = True
            End Select

            Dim calcmeth As String
            calcmeth = lvState.SelectedItems(0).SubItems(2).Text 'get the calc method

            Select Case Trim(calcmeth)
                Case "Medicare"
                    rbCalcMethMedicareState.Checked = True
                Case "Hierarchical"
                    rbCalcMethHierState.Checked = True
                Case "Index Maximizing"
                    rbCalcMethIndexState.Checked = True
                Case "None"
                    rbCalcMethNoneState.Checked = True
            End Select

            ' Must come after the radio updates. This call, which selects the row's own CMI set,
            ' replaces the combo contents built by the CheckedChanged handler.
            RefreshCMISet("STATE", rugmodel, lvState.SelectedItems(0).SubItems(3).Text)

            txtBeginDateState.Text = lvState.SelectedItems(0).SubItems(4).Text
            txtEndDateState.Text = lvState.SelectedItems(0).SubItems(5).Text

        End If
    End Sub

    ''' <summary>
    ''' Appends a copy of the selected State row and selects it. With nothing selected,
    ''' SelectedItems(0) throws and the catch shows the error. The copy has the same dates as the
    ''' original, so Save_Check reports overlaps until one of the two rows is edited.
    ''' </summary>
    Private Sub btnAddState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddState.Click
        Try

            Dim newModel, newCalcType, newCMISet, newBeginDate, newEndDate As String

            'get the selected grouper model config
            newModel = lvState.SelectedItems(0).SubItems(1).Text
            newCalcType = lvState.SelectedItems(0).SubItems(2).Text
            newCMISet = lvState.SelectedItems(0).SubItems(3).Text
            newBeginDate = lvState.SelectedItems(0).SubItems(4).Text
            newEndDate = lvState.SelectedItems(0).SubItems(5).Text

            'Now add this grouper model config to the listview 
            lvState.BeginUpdate()

            Dim addedItems As New ArrayList

            Dim theitem As New System.Windows.Forms.ListViewItem(CStr(Nothing))
            With theitem
                .SubItems.Add(newModel)
                .SubItems.Add(newCalcType)
                .SubItems.Add(newCMISet)
                .SubItems.Add(newBeginDate)
                .SubItems.Add(newEndDate)
            End With
            addedItems.Add(theitem)
            theitem = Nothing

            Dim newItems() As System.Windows.Forms.ListViewItem
            newItems = addedItems.ToArray(GetType(System.Windows.Forms.ListViewItem))
            lvState.Items.AddRange(newItems)
            lvState.EndUpdate()
            newItems = Nothing
            addedItems = Nothing

            ' Selecting the new last item loads it into the State editors through
            ' lvState_SelectedIndexChanged.
            lvState.Items.Item(lvState.Items.Count - 1).Selected = True

            ChangesMade = True

        Catch errors As Exception
            MessageBox.Show("Error: " & vbCrLf & errors.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Fills the CMI set combo for one editor from every cmi row ordered by setcode. It keeps rows
    ''' whose SETNAME contains locModelText; the Medicare branch also requires a SETCODE starting
    ''' with "C" and a SETDATE whose text equals the selected Medicare row's begin-date text. Each
    ''' entry reads as code, " - ", then SETNAME up to the first "--". For example, code "X01" with
    ''' name "44 Group A--B" becomes "X01 - 44 Group A". The update buttons take the first three
    ''' characters back as the stored set.
    ''' </summary>
    Private Sub RefreshCMISet(ByVal WhichCalc As String, ByVal locModelText As String, ByVal locCMISet As String)

        If WhichCalc = "STATE" Then
            Dim SQLstring As String = "SELECT * FROM cmi ORDER BY setcode"
            ' y counts the entries added so far. x keeps the index of the entry whose code equals
            ' locCMISet, and stays 0 when none matches, so the first entry is chosen.
            Dim x, y As Integer

            cmbCMISetState.Items.Clear()
            Dim theresult As DataSet
            y = 0
            theresult = OpenRecordset(SQLstring, ModuleRUGSConn)

            If theresult.Tables("BASE").Rows.Count > 0 Then
                Dim theRow As System.Data.DataRow
                Dim rowIndex As Integer
                For rowIndex = 0 To theresult.Tables("BASE").Rows.Count - 1
                    theRow = theresult.Tables("BASE").Rows(rowIndex)

                    ' Concatenating "" turns a DBNull SETNAME into an empty string. InStr finds an
                    ' empty search text at position 1, so an empty model text matches every row.
                    If InStr(theRow("SETNAME") & "", locModelText) > 0 Then
                        cmbCMISetState.Items.Add(Trim(theRow("SETCODE") & "") & " - " & _
                        Mid(Trim(theRow("SETNAME") & ""), 1, InStr(theRow("SETNAME"), "--") - 1))
                        If Trim(theRow("SETCODE") & "") = Trim(locCMISet) Then
                            x = y
                        End If
                        y = y + 1
                    End If

                    theRow = Nothing

                Next
            End If
            ' Setting SelectedIndex raises cmbCMISetState_SelectedIndexChanged, which sets
            ' ChangesMade. If no row matched, the combo is empty and index 0 is out of range.
            cmbCMISetState.SelectedIndex = x

        Else

            Dim SQLstring As String = "SELECT * FROM cmi ORDER BY setcode"
            Dim x, y As Integer

            cmbCMISetMedicare.Items.Clear()
            Dim theresult As DataSet
            y = 0
            theresult = OpenRecordset(SQLstring, ModuleRUGSConn)

            If theresult.Tables("BASE").Rows.Count > 0 Then
                Dim theRow As System.Data.DataRow
                Dim rowIndex As Integer
                For rowIndex = 0 To theresult.Tables("BASE").Rows.Count - 1
                    theRow = theresult.Tables("BASE").Rows(rowIndex)

                    If (InStr(theRow("SETNAME") & "", locModelText) > 0 And Mid(theRow("SETCODE") & "", 1, 1) = "C") _
                    And theRow("SETDATE") & "" = lvMedicare.SelectedItems(0).SubItems(4).Text Then
                        cmbCMISetMedicare.Items.Add(Trim(theRow("SETCODE") & "") & " - " & _
                        Mid(Trim(theRow("SETNAME") & ""), 1, InStr(theRow("SETNAME"), "--") - 1))
                        If Trim(theRow("SETCODE") & "") = Trim(locCMISet) Then
                            x = y
                        End If
                        y = y + 1
                    End If
                    theRow = Nothing

                Next
            End If
            ' As in the State branch, an empty combo cannot take index 0.
            cmbCMISetMedicare.SelectedIndex = x
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being cleared as well as the one being checked. Only the
    ''' checked one reloads the combo, but both set ChangesMade. These handlers pass only the
    ''' number, such as "44", and no set, so the first matching set is selected.
    ''' </summary>
    Private Sub rb44State_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb44State.CheckedChanged
        If rb44State.Checked Then RefreshCMISet("STATE", "44", Nothing)
        ChangesMade = True
    End Sub

    Private Sub rb53State_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb53State.CheckedChanged
        If rb53State.Checked Then RefreshCMISet("STATE", "53", Nothing)
        ChangesMade = True
    End Sub

    Private Sub rb34State_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rb34State.CheckedChanged
        If rb34State.Checked Then RefreshCMISet("STATE", "34", Nothing)
        ChangesMade = True
    End Sub

    ''' <summary>
    ''' At least one State row must remain. After removal the first row is selected so the editors
    ''' show a row still in the list. With nothing selected, nothing is removed.
    ''' </summary>
    Private Sub btnDelState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelState.Click
        ' Removing the selected item and selecting item 0 both raise lvState_SelectedIndexChanged,
        ' which reloads the State editors.
        If lvState.SelectedItems.Count = 0 Then Exit Sub
        If lvState.Items.Count > 1 Then
            lvState.SelectedItems.Item(0).Remove()
            lvState.Items.Item(0).Selected = True
            ChangesMade = True
        Else
            MessageBox.Show("There must be at least one configuration present for the State grouper.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' This handler and the ones below it up to the end-date KeyUp only mark the form as changed.
    ''' They do not write anything into the list.
    ''' </summary>
    Private Sub rbCalcMethMedicareState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalcMethMedicareState.CheckedChanged
        ChangesMade = True
    End Sub

    Private Sub rbCalcMethHierState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalcMethHierState.CheckedChanged
        ChangesMade = True
    End Sub

    Private Sub rbCalcMethIndexState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalcMethIndexState.CheckedChanged
        ChangesMade = True
    End Sub

    Private Sub rbCalcMethNoneState_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalcMethNoneState.CheckedChanged
        ChangesMade = True
    End Sub

    Private Sub cmbCMISetState_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCMISetState.SelectedIndexChanged
        ChangesMade = True
    End Sub

    ''' <summary>
    ''' KeyUp fires for every key, including arrows and Tab, so moving through the box also counts
    ''' as a change.
    ''' </summary>
    Private Sub txtBeginDateState_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBeginDateState.KeyUp
        ChangesMade = True
    End Sub

    Private Sub txtEndDateState_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtEndDateState.KeyUp
        ChangesMade = True
    End Sub

    Private Sub btnEditCMI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditCMI.Click
    End Sub

    ''' <summary>
    ''' Answering Yes runs the delete-and-copy in UpdateRUGsDB. The lists are reloaded only on
    ''' success, so after a failure the screen may not match the table. ChangesMade is left as it
    ''' was.
    ''' </summary>
    Private Sub btnRestoreDefaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRestoreDefaults.Click
        'Copies the default grouper configurations to the active RUGS.MDB database.
        If MsgBox("Are you sure that you want to restore all RUG settings to the defaults?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If Not UpdateRUGsDB("DEFAULTS") Then
                MsgBox("The default RUG settings could not be restored.", MsgBoxStyle.Critical)
            Else
                RefreshMedicareList(Nothing)
                RefreshStateList(Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the State list goes through Save_Check. The Medicare rows are written with whatever
    ''' text they hold. Save_Check also returns False when the user declines its save question, and
    ''' that case shows the same "could not be saved" message.
    ''' </summary>
    Private Sub btnValidate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidate.Click
        'Validates ranges of grouper types and dates, then copies configuration settings
        'from the list views back to the active RUGS.MDB database.
        If Save_Check() Then
            If Not UpdateRUGsDB("GRIDS") Then
                MsgBox("The RUG settings could not be saved.", MsgBoxStyle.Critical)
            Else
                MsgBox("The RUG settings were saved successfully.")
                ChangesMade = False
            End If
        Else
            MsgBox("The RUG settings could not be saved.", MsgBoxStyle.Critical)
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, not only this form. Answering anything but Yes
    ''' keeps the form open with the edits intact.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        If ChangesMade Then
            If MsgBox("Do you want to cancel (and lose changes) ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
            End
        Else
            End
        End If
    End Sub

    ''' <summary>
    ''' Checks only the State list: every date parses, none is before 01/01/1998, each begin is
    ''' before its end, some row begins on 01/01/1998 and some ends on 12/31/9999, ranges do not
    ''' overlap, each end except 12/31/9999 is followed by a begin on the next day, and 53 group
    ''' rows begin no earlier than 01/01/2006. Returns True only when no message was collected and,
    ''' where changes were made, the question to save was answered Yes.
    ''' </summary>
    Function Save_Check(Optional ByRef notCancel As Boolean = False) As Boolean
        Dim begin_dates() As String = Nothing
        Dim end_dates() As String = Nothing
        Dim show() As String = Nothing
        Dim newrecord As Boolean

        Dim msg_count As Integer
        Dim i, x As Integer
        Dim cell_text As String = Nothing
        Dim locSDate As String = Nothing
        Dim locEDate As String = Nothing

        ' Any runtime error in the checks, such as CDate on text that does not parse, jumps to
        ' lbl_error. The check then returns False without showing the messages collected so far.
        On Error GoTo lbl_error
        msg_count = 0
        Dim begin1998, end9999 As Boolean
        begin1998 = False
        end9999 = False

        'First, validate date entries.
        For i = 0 To lvState.Items.Count - 1

            cell_text = lvState.Items(i).SubItems(4).Text
            ' When a date does not parse, locSDate or locEDate keeps the value from the previous
            ' row. The comparisons below then use that earlier date.
            If Not IsDate(Trim(cell_text)) Then
                msg_count = msg_count + 1
                ' show is used from index 1. ReDim Preserve to msg_count grows the array by one
                ' and leaves index 0 empty, and the display loop starts at 1.
                ReDim Preserve show(msg_count)
                show(msg_count) = "Invalid begin date:  " & cell_text
            Else
                locSDate = Trim(cell_text)
            End If

            cell_text = lvState.Items(i).SubItems(5).Text
            If Not IsDate(Trim(cell_text)) Then
                msg_count = msg_count + 1
                ReDim Preserve show(msg_count)
                show(msg_count) = "Invalid end date:  " & cell_text
            Else
                locEDate = Trim(cell_text)
            End If

            ' CDate reads these literals with the current culture. 12/31/9999 parses only where
            ' the month comes first; otherwise it raises an error and the handler ends the check.
            If CDate(locSDate) < CDate("01/01/1998") Then
                msg_count = msg_count + 1
                ReDim Preserve show(msg_count)
                show(msg_count) = "A begin date (" & locSDate & ") cannot be before 01/01/1998."
            End If

            If CDate(locEDate) < CDate("01/01/1998") Then
                msg_count = msg_count + 1
                ReDim Preserve show(msg_count)
                show(msg_count) = "An end date (" & locEDate & ") cannot be before 01/01/1998."
            End If

            ' A begin date equal to its end date is also rejected, because the test is >=.
            If CDate(locSDate) >= CDate(locEDate) Then
                msg_count = msg_count + 1
                ReDim Preserve show(msg_count)
                show(msg_count) = "The begin date (" & locSDate & ") cannot be after the end date (" & locEDate & ")."
            End If

            If CDate(locSDate) = CDate("01/01/1998") Then begin1998 = True
            If CDate(locEDate) = CDate("12/31/9999") Then end9999 = True
        Next i

        If begin1998 = False Then
            msg_count = msg_count + 1
            ReDim Preserve show(msg_count)
            show(msg_count) = "There must be a grouper specified for a begin date of 01/01/1998."
        End If

        If end9999 = False Then
            msg_count = msg_count + 1
            ReDim Preserve show(msg_count)
            show(msg_count) = "There must be a grouper specified for an end date of 12/31/9999."
        End If

        ' The overlap and gap checks run only when every date parsed and both anchor rows exist.
        ' That also guarantees at least one row, so end_dates is filled before UBound reads it.
        If msg_count = 0 Then
            For i = 0 To lvState.Items.Count - 1
                cell_text = lvState.Items(i).SubItems(4).Text   'Then check the beginning and ending dates and measure them against included records
                ' begin_dates and end_dates are 1-based: row i is stored at i + 1, and each row
                ' is compared with all earlier rows x = 1 to i.
                ReDim Preserve begin_dates(i + 1)
                begin_dates(i + 1) = Trim(cell_text)

                cell_text = lvState.Items(i).SubItems(5).Text
                ReDim Preserve end_dates(i + 1)
                end_dates(i + 1) = Trim(cell_text)

                If (i + 1) > 0 Then
                    For x = 1 To i 'Cycle through array of begin and end dates to check for inclusion of new range.  
                        ' A row's begin or end date may not fall inside any earlier row's range,
                        ' with both ends inclusive. Rows 01/01/1998 to 12/31/2005 and 01/01/2006
                        ' to 12/31/9999 pass. A row copied by btnAddState gives two messages, one
                        ' for its begin date and one for its end date.
                        If (CDate(begin_dates(i + 1)) >= CDate(begin_dates(x)) And CDate(begin_dates(i + 1)) <= CDate(end_dates(x))) Then
                            msg_count = msg_count + 1
                            ReDim Preserve show(msg_count)
                            show(msg_count) = "A begin date (" & begin_dates(i + 1) & ") cannot be within the date range of another grouper record (" & begin_dates(x) & " - " & end_dates(x) & ")."
                        End If
                        If (CDate(end_dates(i + 1)) >= CDate(begin_dates(x)) And CDate(end_dates(i + 1)) <= CDate(end_dates(x))) Then
                            msg_count = msg_count + 1
                            ReDim Preserve show(msg_count)
                            show(msg_count) = "An end date (" & end_dates(i + 1) & ") cannot be within the date range of another grouper record (" & begin_dates(x) & " - " & end_dates(x) & ")."
                        End If
                    Next x
                End If
            Next i
            ' Every end date except 12/31/9999 needs some row beginning the next day. An end of
            ' 12/31/2005 with no 01/01/2006 begin produces the message naming 01/01/2006.
            For i = 1 To UBound(end_dates)
                If CDate(end_dates(i)) <> CDate("12/31/9999") Then
                    newrecord = True
                    For x = 1 To UBound(begin_dates)
                        If DateAdd("d", 1, CDate(end_dates(i))) = CDate(begin_dates(x)) Then newrecord = False : Exit For
                    Next x
                    If newrecord = True Then
                        msg_count = msg_count + 1
                        ReDim Preserve show(msg_count)
                        show(msg_count) = "The grouper has not been configured for all applicable date ranges, e.g. " & Format(DateAdd("d", 1, CDate(end_dates(i))), "MM/dd/yyyy")
                    End If
                End If
            Next
        End If

        'Last, check to see if 53er is selected before 1/1/06.
        For i = 0 To lvState.Items.Count - 1
            ' Any model text containing "53" counts as the 53 group. This pass runs even after
            ' earlier messages, and an unparseable begin date here goes to the error handler.
            cell_text = lvState.Items.Item(i).SubItems(1).Text
            If InStr(cell_text, "53") <> 0 Then
                locSDate = Trim(lvState.Items.Item(i).SubItems(4).Text)
                If CDate(locSDate) < CDate("01/01/2006") Then
                    msg_count = msg_count + 1
                    ReDim Preserve show(msg_count)
                    show(msg_count) = "The 53 group model cannot be used before 01/01/2006."
                End If
            End If
        Next i

        'if there are error messages, display them and exit
        If msg_count > 0 Then
            ' Each collected message is shown in its own box, one after another.
            For i = 1 To UBound(show)
                MsgBox(show(i))
            Next
        Else
            'if there are no error messages, do variable processing
            Save_Check = True
            ' The save question is asked only when something changed. Answering No makes the
            ' function return False.
            If ChangesMade Then
                If MsgBox("Save changes to the grouper options currently displayed?", _
                   MsgBoxStyle.Question Or MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    Save_Check = False
                End If
            End If
        End If
        Exit Function
' Reached only through On Error. The return value is still the default False.
lbl_error:
        MsgBox(Err.Description) : Exit Function
    End Function

    ''' <summary>
    ''' Deletes every active_rugs row, then inserts either the two lists or a copy of default_rugs.
    ''' Each statement runs on its own connection with no transaction, so a failure partway leaves
    ''' the table with only the rows written so far. The first failed statement ends the update
    ''' and returns False.
    ''' </summary>
    Private Function UpdateRUGsDB(ByVal DataSource As String) As Boolean
        'Updates the active RUGS.MDB database with grouper configurations.

        Dim SQLstring As String = Nothing
        ' The name DataSource selects the branch: "GRIDS" writes both lists, and any other value
        ' copies default_rugs.
        Dim i As Integer = 1

        'First, delete the old records...
        SQLstring = "DELETE FROM active_rugs"
        ' Returns False if the delete fails, leaving the table as it was before.
        If Not TransactionExecute(ModuleRUGSConn, SQLstring) Then Exit Function

        If DataSource = "GRIDS" Then 'Save off the grouper settings in the listviews...

            'Save the Medicare grouper settings first.
            For i = 0 To lvMedicare.Items.Count - 1
                SQLstring = "INSERT INTO active_rugs(rug_model, rug_type, calc_type, cmi_set, begin_date, end_date) VALUES ("
                ' Single quotes in the text are doubled so the value stays inside its SQL literal.
                ' For example, O'x becomes 'O''x'.
                SQLstring = SQLstring & "'" & Replace(Trim(lvMedicare.Items(i).SubItems(1).Text), "'", "''") & "','M',"
                ' Only "Medicare" and "None" are mapped here. Any other calc text adds no value,
                ' so the statement lists six columns with five values, fails, and stops the save.
                Select Case lvMedicare.Items(i).SubItems(2).Text
                    Case "Medicare"
                        SQLstring = SQLstring & "'M',"
                    Case "None"
                        SQLstring = SQLstring & "'N',"
                End Select
                SQLstring = SQLstring & "'" & Replace(Trim(lvMedicare.Items(i).SubItems(3).Text), "'", "''") & "',"
                ' Dates are written as the quoted text shown in the list, not converted to dates
                ' first.
                SQLstring = SQLstring & "'" & Replace(Trim(lvMedicare.Items(i).SubItems(4).Text), "'", "''") & "',"
                SQLstring = SQLstring & "'" & Replace(Trim(lvMedicare.Items(i).SubItems(5).Text), "'", "''") & "')"
                If Not TransactionExecute(ModuleRUGSConn, SQLstring) Then Exit Function
            Next i

            'Now, save the State grouper settings.
            For i = 0 To lvState.Items.Count - 1
                SQLstring = "INSERT INTO active_rugs(rug_model, rug_type, calc_type, cmi_set, begin_date, end_date) VALUES ("
                SQLstring = SQLstring & "'" & Replace(Trim(lvState.Items(i).SubItems(1).Text), "'", "''") & "','S',"
                ' The State list maps all four method texts back to the codes RefreshStateList
                ' reads.
                Select Case lvState.Items(i).SubItems(2).Text
                    Case "Medicare"
                        SQLstring = SQLstring & "'M',"
                    Case "Hierarchical"
                        SQLstring = SQLstring & "'H',"
                    Case "Index Maximizing"
                        SQLstring = SQLstring & "'I',"
                    Case "None"
                        SQLstring = SQLstring & "'N',"
                End Select
                SQLstring = SQLstring & "'" & Replace(Trim(lvState.Items(i).SubItems(3).Text), "'", "''") & "',"
                SQLstring = SQLstring & "'" & Replace(Trim(lvState.Items(i).SubItems(4).Text), "'", "''") & "',"
                SQLstring = SQLstring & "'" & Replace(Trim(lvState.Items(i).SubItems(5).Text), "'", "''") & "')"
                If Not TransactionExecute(ModuleRUGSConn, SQLstring) Then Exit Function
            Next i
            UpdateRUGsDB = True
        Else

            'Else grouper settings are set to the defaults in the RUGS.MDB database.
            SQLstring = "INSERT INTO active_rugs (rug_model, rug_type, calc_type, cmi_set, begin_date, end_date) " & _
                        "SELECT rug_model, rug_type, calc_type, cmi_set, begin_date, end_date " & _
                        "FROM default_rugs"
            ' Returns the result of the copy. The delete above has already emptied the table, even
            ' if this statement fails.
            UpdateRUGsDB = TransactionExecute(ModuleRUGSConn, SQLstring)
        End If
    End Function

    ''' <summary>
    ''' Copies the Medicare editors into the selected row. With nothing selected, every assignment
    ''' fails and is skipped under On Error Resume Next, but ChangesMade is still set.
    ''' </summary>
    Private Sub btnUpdateMedicareRugOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateMedicareRugOptions.Click
        'update Medicare grid

        On Error Resume Next    'No reason to make a fuss about nothing selected in the grid.
        If rb34Medicare.Checked Then
            lvMedicare.SelectedItems.Item(0).SubItems(1).Text = "34 Group"
        Else
            If rb44Medicare.Checked Then
                lvMedicare.SelectedItems.Item(0).SubItems(1).Text = "44 Group"
            Else
                If rb53Medicare.Checked Then
                    lvMedicare.SelectedItems.Item(0).SubItems(1).Text = "53 Group"
                End If
            End If
        End If

        If rbCalcMethMedicareMedicare.Checked Then
            lvMedicare.SelectedItems.Item(0).SubItems(2).Text = "Medicare"
        Else
            If rbCalcMethNoneMedicare.Checked Then
                lvMedicare.SelectedItems.Item(0).SubItems(2).Text = "None"
            End If
        End If

        ' Takes the first three characters of the combo entry, which is the set code as
        ' RefreshCMISet formats it. With no entry selected, the lookup fails and the set column
        ' keeps its old text.
        lvMedicare.SelectedItems.Item(0).SubItems(3).Text = Mid(cmbCMISetMedicare.Items.Item(cmbCMISetMedicare.SelectedIndex), 1, 3)
        ' The date texts are copied as typed. Nothing checks them here, and Save_Check checks only
        ' the State list.
        lvMedicare.SelectedItems.Item(0).SubItems(4).Text = txtBeginDateMedicare.Text
        lvMedicare.SelectedItems.Item(0).SubItems(5).Text = txtEndDateMedicare.Text

        ChangesMade = True
    End Sub

    ''' <summary>
    ''' Same steps as the Medicare update, with all four calc methods. These values are what
    ''' Save_Check validates on Validate.
    ''' </summary>
    Private Sub btnUpdateStateRUGOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdateStateRUGOptions.Click
        'update State grid

        On Error Resume Next    'No reason to make a fuss about nothing selected in the grid.
        If rb34State.Checked Then
            lvState.SelectedItems.Item(0).SubItems(1).Text = "34 Group"
        Else
            If rb44State.Checked Then
                lvState.SelectedItems.Item(0).SubItems(1).Text = "44 Group"
            Else
                If rb53State.Checked Then
                    lvState.SelectedItems.Item(0).SubItems(1).Text = "53 Group"
                End If
            End If
        End If

        If rbCalcMethMedicareState.Checked Then
            lvState.SelectedItems.Item(0).SubItems(2).Text = "Medicare"
        Else
            If rbCalcMethHierState.Checked Then
                lvState.SelectedItems.Item(0).SubItems(2).Text = "Hierarchical"
            Else
                If rbCalcMethIndexState.Checked Then
                    lvState.SelectedItems.Item(0).SubItems(2).Text = "Index Maximizing"
                Else
                    If rbCalcMethNoneState.Checked Then
                        lvState.SelectedItems.Item(0).SubItems(2).Text = "None"
                    End If
                End If
            End If
        End If


        ' As in the Medicare update, the stored set is the three-character code prefix of the
        ' selected combo entry.
        lvState.SelectedItems.Item(0).SubItems(3).Text = Mid(cmbCMISetState.Items.Item(cmbCMISetState.SelectedIndex), 1, 3)
        lvState.SelectedItems.Item(0).SubItems(4).Text = txtBeginDateState.Text
        lvState.SelectedItems.Item(0).SubItems(5).Text = txtEndDateState.Text

        ChangesMade = True
    End Sub

End Class
