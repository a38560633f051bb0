<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGrouper
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.gbMedicare = New System.Windows.Forms.GroupBox
        Me.txtEndDateMedicare = New System.Windows.Forms.MaskedTextBox
        Me.txtBeginDateMedicare = New System.Windows.Forms.MaskedTextBox
        Me.lblEndDateMedicare = New System.Windows.Forms.Label
        Me.lblBeginDateMedicare = New System.Windows.Forms.Label
        Me.btnUpdateMedicareRugOptions = New System.Windows.Forms.Button
        Me.lblCMISetMedicare = New System.Windows.Forms.Label
        Me.cmbCMISetMedicare = New System.Windows.Forms.ComboBox
        Me.gbCalcMedicare = New System.Windows.Forms.GroupBox
        Me.rbCalcMethNoneMedicare = New System.Windows.Forms.RadioButton
        Me.rbCalcMethMedicareMedicare = New System.Windows.Forms.RadioButton
        Me.gbMedicareRUGModel = New System.Windows.Forms.GroupBox
        Me.rb34Medicare = New System.Windows.Forms.RadioButton
        Me.rb44Medicare = New System.Windows.Forms.RadioButton
        Me.rb53Medicare = New System.Windows.Forms.RadioButton
        Me.lvMedicare = New System.Windows.Forms.ListView
        Me.gbMedicaid = New System.Windows.Forms.GroupBox
        Me.btnDelState = New System.Windows.Forms.Button
        Me.btnAddState = New System.Windows.Forms.Button
        Me.txtEndDateState = New System.Windows.Forms.MaskedTextBox
        Me.txtBeginDateState = New System.Windows.Forms.MaskedTextBox
        Me.lblEndDateState = New System.Windows.Forms.Label
        Me.lblBeginDateState = New System.Windows.Forms.Label
        Me.btnUpdateStateRUGOptions = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbCMISetState = New System.Windows.Forms.ComboBox
        Me.gbCalcMethState = New System.Windows.Forms.GroupBox
        Me.rbCalcMethHierState = New System.Windows.Forms.RadioButton
        Me.rbCalcMethIndexState = New System.Windows.Forms.RadioButton
        Me.rbCalcMethNoneState = New System.Windows.Forms.RadioButton
        Me.rbCalcMethMedicareState = New System.Windows.Forms.RadioButton
        Me.gbRUGModelState = New System.Windows.Forms.GroupBox
        Me.rb34State = New System.Windows.Forms.RadioButton
        Me.rb44State = New System.Windows.Forms.RadioButton
        Me.rb53State = New System.Windows.Forms.RadioButton
        Me.lvState = New System.Windows.Forms.ListView
        Me.btnEditCMI = New System.Windows.Forms.Button
        Me.btnRestoreDefaults = New System.Windows.Forms.Button
        Me.btnValidate = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.gbMedicare.SuspendLayout()
        Me.gbCalcMedicare.SuspendLayout()
        Me.gbMedicareRUGModel.SuspendLayout()
        Me.gbMedicaid.SuspendLayout()
        Me.gbCalcMethState.SuspendLayout()
        Me.gbRUGModelState.SuspendLayout()
        Me.SuspendLayout()
        '
        'gbMedicare
        '
        Me.gbMedicare.Controls.Add(Me.txtEndDateMedicare)
        Me.gbMedicare.Controls.Add(Me.txtBeginDateMedicare)
        Me.gbMedicare.Controls.Add(Me.lblEndDateMedicare)
        Me.gbMedicare.Controls.Add(Me.lblBeginDateMedicare)
        Me.gbMedicare.Controls.Add(Me.btnUpdateMedicareRugOptions)
        Me.gbMedicare.Controls.Add(Me.lblCMISetMedicare)
        Me.gbMedicare.Controls.Add(Me.cmbCMISetMedicare)
        Me.gbMedicare.Controls.Add(Me.gbCalcMedicare)
        Me.gbMedicare.Controls.Add(Me.gbMedicareRUGModel)
        Me.gbMedicare.Controls.Add(Me.lvMedicare)
        Me.gbMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMedicare.Location = New System.Drawing.Point(15, 15)
        Me.gbMedicare.Name = "gbMedicare"
        Me.gbMedicare.Size = New System.Drawing.Size(566, 230)
        Me.gbMedicare.TabIndex = 0
        Me.gbMedicare.TabStop = False
        Me.gbMedicare.Text = "Medicare RUG options"
        '
        'txtEndDateMedicare
        '
        Me.txtEndDateMedicare.Location = New System.Drawing.Point(463, 159)
        Me.txtEndDateMedicare.Mask = "00/00/0000"
        Me.txtEndDateMedicare.Name = "txtEndDateMedicare"
        Me.txtEndDateMedicare.ReadOnly = True
        Me.txtEndDateMedicare.Size = New System.Drawing.Size(87, 22)
        Me.txtEndDateMedicare.TabIndex = 8
        Me.txtEndDateMedicare.ValidatingType = GetType(Date)
        '
        'txtBeginDateMedicare
        '
        Me.txtBeginDateMedicare.Location = New System.Drawing.Point(463, 127)
        Me.txtBeginDateMedicare.Mask = "00/00/0000"
        Me.txtBeginDateMedicare.Name = "txtBeginDateMedicare"
        Me.txtBeginDateMedicare.ReadOnly = True
        Me.txtBeginDateMedicare.Size = New System.Drawing.Size(86, 22)
        Me.txtBeginDateMedicare.TabIndex = 6
        Me.txtBeginDateMedicare.ValidatingType = GetType(Date)
        '
        'lblEndDateMedicare
        '
        Me.lblEndDateMedicare.AutoSize = True
        Me.lblEndDateMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDateMedicare.Location = New System.Drawing.Point(381, 164)
        Me.lblEndDateMedicare.Name = "lblEndDateMedicare"
        Me.lblEndDateMedicare.Size = New System.Drawing.Size(55, 13)
        Me.lblEndDateMedicare.TabIndex = 7
        Me.lblEndDateMedicare.Text = "End Date:"
        '
        'lblBeginDateMedicare
        '
        Me.lblBeginDateMedicare.AutoSize = True
        Me.lblBeginDateMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeginDateMedicare.Location = New System.Drawing.Point(381, 132)
        Me.lblBeginDateMedicare.Name = "lblBeginDateMedicare"
        Me.lblBeginDateMedicare.Size = New System.Drawing.Size(63, 13)
        Me.lblBeginDateMedicare.TabIndex = 5
        Me.lblBeginDateMedicare.Text = "Begin Date:"
        '
        'btnUpdateMedicareRugOptions
        '
        Me.btnUpdateMedicareRugOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateMedicareRugOptions.Location = New System.Drawing.Point(366, 201)
        Me.btnUpdateMedicareRugOptions.Name = "btnUpdateMedicareRugOptions"
        Me.btnUpdateMedicareRugOptions.Size = New System.Drawing.Size(184, 23)
        Me.btnUpdateMedicareRugOptions.TabIndex = 9
        Me.btnUpdateMedicareRugOptions.Text = "Update &Medicare RUG Options"
        Me.btnUpdateMedicareRugOptions.UseVisualStyleBackColor = True
        '
        'lblCMISetMedicare
        '
        Me.lblCMISetMedicare.AutoSize = True
        Me.lblCMISetMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCMISetMedicare.Location = New System.Drawing.Point(154, 187)
        Me.lblCMISetMedicare.Name = "lblCMISetMedicare"
        Me.lblCMISetMedicare.Size = New System.Drawing.Size(101, 13)
        Me.lblCMISetMedicare.TabIndex = 3
        Me.lblCMISetMedicare.Text = "Case Mix Index Set:"
        '
        'cmbCMISetMedicare
        '
        Me.cmbCMISetMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCMISetMedicare.FormattingEnabled = True
        Me.cmbCMISetMedicare.Location = New System.Drawing.Point(157, 203)
        Me.cmbCMISetMedicare.Name = "cmbCMISetMedicare"
        Me.cmbCMISetMedicare.Size = New System.Drawing.Size(191, 21)
        Me.cmbCMISetMedicare.TabIndex = 4
        '
        'gbCalcMedicare
        '
        Me.gbCalcMedicare.Controls.Add(Me.rbCalcMethNoneMedicare)
        Me.gbCalcMedicare.Controls.Add(Me.rbCalcMethMedicareMedicare)
        Me.gbCalcMedicare.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCalcMedicare.Location = New System.Drawing.Point(157, 121)
        Me.gbCalcMedicare.Name = "gbCalcMedicare"
        Me.gbCalcMedicare.Size = New System.Drawing.Size(139, 44)
        Me.gbCalcMedicare.TabIndex = 2
        Me.gbCalcMedicare.TabStop = False
        Me.gbCalcMedicare.Text = "Calculation Method"
        '
        'rbCalcMethNoneMedicare
        '
        Me.rbCalcMethNoneMedicare.AutoSize = True
        Me.rbCalcMethNoneMedicare.Location = New System.Drawing.Point(81, 19)
        Me.rbCalcMethNoneMedicare.Name = "rbCalcMethNoneMedicare"
        Me.rbCalcMethNoneMedicare.Size = New System.Drawing.Size(51, 17)
        Me.rbCalcMethNoneMedicare.TabIndex = 1
        Me.rbCalcMethNoneMedicare.TabStop = True
        Me.rbCalcMethNoneMedicare.Text = "None"
        Me.rbCalcMethNoneMedicare.UseVisualStyleBackColor = True
        '
        'rbCalcMethMedicareMedicare
        '
        Me.rbCalcMethMedicareMedicare.AutoSize = True
        Me.rbCalcMethMedicareMedicare.Location = New System.Drawing.Point(6, 19)
        Me.rbCalcMethMedicareMedicare.Name = "rbCalcMethMedicareMedicare"
        Me.rbCalcMethMedicareMedicare.Size = New System.Drawing.Size(69, 17)
        Me.rbCalcMethMedicareMedicare.TabIndex = 0
        Me.rbCalcMethMedicareMedicare.TabStop = True
        Me.rbCalcMethMedicareMedicare.Text = "Medicare"
        Me.rbCalcMethMedicareMedicare.UseVisualStyleBackColor = True
        '
        'gbMedicareRUGModel
        '
        Me.gbMedicareRUGModel.Controls.Add(Me.rb34Medicare)
        Me.gbMedicareRUGModel.Controls.Add(Me.rb44Medicare)
        Me.gbMedicareRUGModel.Controls.Add(Me.rb53Medicare)
        Me.gbMedicareRUGModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMedicareRUGModel.Location = New System.Drawing.Point(23, 121)
        Me.gbMedicareRUGModel.Name = "gbMedicareRUGModel"
        Me.gbMedicareRUGModel.Size = New System.Drawing.Size(119, 103)
        Me.gbMedicareRUGModel.TabIndex = 1
        Me.gbMedicareRUGModel.TabStop = False
        Me.gbMedicareRUGModel.Text = "RUG Model"
        '
        'rb34Medicare
        '
        Me.rb34Medicare.AutoSize = True
        Me.rb34Medicare.Location = New System.Drawing.Point(13, 80)
        Me.rb34Medicare.Name = "rb34Medicare"
        Me.rb34Medicare.Size = New System.Drawing.Size(69, 17)
        Me.rb34Medicare.TabIndex = 2
        Me.rb34Medicare.TabStop = True
        Me.rb34Medicare.Text = "34 Group"
        Me.rb34Medicare.UseVisualStyleBackColor = True
        '
        'rb44Medicare
        '
        Me.rb44Medicare.AutoSize = True
        Me.rb44Medicare.Location = New System.Drawing.Point(13, 47)
        Me.rb44Medicare.Name = "rb44Medicare"
        Me.rb44Medicare.Size = New System.Drawing.Size(69, 17)
        Me.rb44Medicare.TabIndex = 1
        Me.rb44Medicare.TabStop = True
        Me.rb44Medicare.Text = "44 Group"
        Me.rb44Medicare.UseVisualStyleBackColor = True
        '
        'rb53Medicare
        '
        Me.rb53Medicare.AutoSize = True
        Me.rb53Medicare.Location = New System.Drawing.Point(13, 16)
        Me.rb53Medicare.Name = "rb53Medicare"
        Me.rb53Medicare.Size = New System.Drawing.Size(69, 17)
        Me.rb53Medicare.TabIndex = 0
        Me.rb53Medicare.TabStop = True
        Me.rb53Medicare.Text = "53 Group"
        Me.rb53Medicare.UseVisualStyleBackColor = True
        '
        'lvMedicare
        '
        Me.lvMedicare.FullRowSelect = True
        Me.lvMedicare.GridLines = True
        Me.lvMedicare.HideSelection = False
        Me.lvMedicare.Location = New System.Drawing.Point(18, 25)
        Me.lvMedicare.MultiSelect = False
        Me.lvMedicare.Name = "lvMedicare"
        Me.lvMedicare.Size = New System.Drawing.Size(532, 90)
        Me.lvMedicare.TabIndex = 0
        Me.lvMedicare.UseCompatibleStateImageBehavior = False
        Me.lvMedicare.View = System.Windows.Forms.View.Details
        '
        'gbMedicaid
        '
        Me.gbMedicaid.Controls.Add(Me.btnDelState)
        Me.gbMedicaid.Controls.Add(Me.btnAddState)
        Me.gbMedicaid.Controls.Add(Me.txtEndDateState)
        Me.gbMedicaid.Controls.Add(Me.txtBeginDateState)
        Me.gbMedicaid.Controls.Add(Me.lblEndDateState)
        Me.gbMedicaid.Controls.Add(Me.lblBeginDateState)
        Me.gbMedicaid.Controls.Add(Me.btnUpdateStateRUGOptions)
        Me.gbMedicaid.Controls.Add(Me.Label3)
        Me.gbMedicaid.Controls.Add(Me.cmbCMISetState)
        Me.gbMedicaid.Controls.Add(Me.gbCalcMethState)
        Me.gbMedicaid.Controls.Add(Me.gbRUGModelState)
        Me.gbMedicaid.Controls.Add(Me.lvState)
        Me.gbMedicaid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMedicaid.Location = New System.Drawing.Point(15, 251)
        Me.gbMedicaid.Name = "gbMedicaid"
        Me.gbMedicaid.Size = New System.Drawing.Size(566, 278)
        Me.gbMedicaid.TabIndex = 1
        Me.gbMedicaid.TabStop = False
        Me.gbMedicaid.Text = "State RUG Options"
        '
        'btnDelState
        '
        Me.btnDelState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelState.Location = New System.Drawing.Point(463, 206)
        Me.btnDelState.Name = "btnDelState"
        Me.btnDelState.Size = New System.Drawing.Size(87, 25)
        Me.btnDelState.TabIndex = 11
        Me.btnDelState.Text = "&Delete"
        Me.btnDelState.UseVisualStyleBackColor = True
        '
        'btnAddState
        '
        Me.btnAddState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddState.Location = New System.Drawing.Point(373, 206)
        Me.btnAddState.Name = "btnAddState"
        Me.btnAddState.Size = New System.Drawing.Size(63, 25)
        Me.btnAddState.TabIndex = 10
        Me.btnAddState.Text = "&Add"
        Me.btnAddState.UseVisualStyleBackColor = True
        '
        'txtEndDateState
        '
        Me.txtEndDateState.Location = New System.Drawing.Point(456, 172)
        Me.txtEndDateState.Mask = "00/00/0000"
        Me.txtEndDateState.Name = "txtEndDateState"
        Me.txtEndDateState.Size = New System.Drawing.Size(94, 22)
        Me.txtEndDateState.TabIndex = 8
        Me.txtEndDateState.ValidatingType = GetType(Date)
        '
        'txtBeginDateState
        '
        Me.txtBeginDateState.Location = New System.Drawing.Point(456, 140)
        Me.txtBeginDateState.Mask = "00/00/0000"
        Me.txtBeginDateState.Name = "txtBeginDateState"
        Me.txtBeginDateState.Size = New System.Drawing.Size(94, 22)
        Me.txtBeginDateState.TabIndex = 6
        Me.txtBeginDateState.ValidatingType = GetType(Date)
        '
        'lblEndDateState
        '
        Me.lblEndDateState.AutoSize = True
        Me.lblEndDateState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEndDateState.Location = New System.Drawing.Point(374, 177)
        Me.lblEndDateState.Name = "lblEndDateState"
        Me.lblEndDateState.Size = New System.Drawing.Size(55, 13)
        Me.lblEndDateState.TabIndex = 7
        Me.lblEndDateState.Text = "End Date:"
        '
        'lblBeginDateState
        '
        Me.lblBeginDateState.AutoSize = True
        Me.lblBeginDateState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBeginDateState.Location = New System.Drawing.Point(374, 145)
        Me.lblBeginDateState.Name = "lblBeginDateState"
        Me.lblBeginDateState.Size = New System.Drawing.Size(63, 13)
        Me.lblBeginDateState.TabIndex = 5
        Me.lblBeginDateState.Text = "Begin Date:"
        '
        'btnUpdateStateRUGOptions
        '
        Me.btnUpdateStateRUGOptions.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdateStateRUGOptions.Location = New System.Drawing.Point(374, 238)
        Me.btnUpdateStateRUGOptions.Name = "btnUpdateStateRUGOptions"
        Me.btnUpdateStateRUGOptions.Size = New System.Drawing.Size(175, 23)
        Me.btnUpdateStateRUGOptions.TabIndex = 9
        Me.btnUpdateStateRUGOptions.Text = "Update &State RUG Options"
        Me.btnUpdateStateRUGOptions.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(147, 224)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Case Mix Index Set:"
        '
        'cmbCMISetState
        '
        Me.cmbCMISetState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbCMISetState.FormattingEnabled = True
        Me.cmbCMISetState.Location = New System.Drawing.Point(150, 240)
        Me.cmbCMISetState.Name = "cmbCMISetState"
        Me.cmbCMISetState.Size = New System.Drawing.Size(198, 21)
        Me.cmbCMISetState.TabIndex = 4
        '
        'gbCalcMethState
        '
        Me.gbCalcMethState.Controls.Add(Me.rbCalcMethHierState)
        Me.gbCalcMethState.Controls.Add(Me.rbCalcMethIndexState)
        Me.gbCalcMethState.Controls.Add(Me.rbCalcMethNoneState)
        Me.gbCalcMethState.Controls.Add(Me.rbCalcMethMedicareState)
        Me.gbCalcMethState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbCalcMethState.Location = New System.Drawing.Point(150, 134)
        Me.gbCalcMethState.Name = "gbCalcMethState"
        Me.gbCalcMethState.Size = New System.Drawing.Size(218, 74)
        Me.gbCalcMethState.TabIndex = 2
        Me.gbCalcMethState.TabStop = False
        Me.gbCalcMethState.Text = "Calculation Method"
        '
        'rbCalcMethHierState
        '
        Me.rbCalcMethHierState.AutoSize = True
        Me.rbCalcMethHierState.Location = New System.Drawing.Point(6, 47)
        Me.rbCalcMethHierState.Name = "rbCalcMethHierState"
        Me.rbCalcMethHierState.Size = New System.Drawing.Size(81, 17)
        Me.rbCalcMethHierState.TabIndex = 2
        Me.rbCalcMethHierState.TabStop = True
        Me.rbCalcMethHierState.Text = "Hierarchical"
        Me.rbCalcMethHierState.UseVisualStyleBackColor = True
        '
        'rbCalcMethIndexState
        '
        Me.rbCalcMethIndexState.AutoSize = True
        Me.rbCalcMethIndexState.Location = New System.Drawing.Point(93, 19)
        Me.rbCalcMethIndexState.Name = "rbCalcMethIndexState"
        Me.rbCalcMethIndexState.Size = New System.Drawing.Size(105, 17)
        Me.rbCalcMethIndexState.TabIndex = 1
        Me.rbCalcMethIndexState.TabStop = True
        Me.rbCalcMethIndexState.Text = "Index Maximizing"
        Me.rbCalcMethIndexState.UseVisualStyleBackColor = True
        '
        'rbCalcMethNoneState
        '
        Me.rbCalcMethNoneState.AutoSize = True
        Me.rbCalcMethNoneState.Location = New System.Drawing.Point(93, 47)
        Me.rbCalcMethNoneState.Name = "rbCalcMethNoneState"
        Me.rbCalcMethNoneState.Size = New System.Drawing.Size(51, 17)
        Me.rbCalcMethNoneState.TabIndex = 3
        Me.rbCalcMethNoneState.TabStop = True
        Me.rbCalcMethNoneState.Text = "None"
        Me.rbCalcMethNoneState.UseVisualStyleBackColor = True
        '
        'rbCalcMethMedicareState
        '
        Me.rbCalcMethMedicareState.AutoSize = True
        Me.rbCalcMethMedicareState.Location = New System.Drawing.Point(6, 19)
        Me.rbCalcMethMedicareState.Name = "rbCalcMethMedicareState"
        Me.rbCalcMethMedicareState.Size = New System.Drawing.Size(69, 17)
        Me.rbCalcMethMedicareState.TabIndex = 0
        Me.rbCalcMethMedicareState.TabStop = True
        Me.rbCalcMethMedicareState.Text = "Medicare"
        Me.rbCalcMethMedicareState.UseVisualStyleBackColor = True
        '
        'gbRUGModelState
        '
        Me.gbRUGModelState.Controls.Add(Me.rb34State)
        Me.gbRUGModelState.Controls.Add(Me.rb44State)
        Me.gbRUGModelState.Controls.Add(Me.rb53State)
        Me.gbRUGModelState.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbRUGModelState.Location = New System.Drawing.Point(16, 134)
        Me.gbRUGModelState.Name = "gbRUGModelState"
        Me.gbRUGModelState.Size = New System.Drawing.Size(119, 103)
        Me.gbRUGModelState.TabIndex = 1
        Me.gbRUGModelState.TabStop = False
        Me.gbRUGModelState.Text = "RUG Model"
        '
        'rb34State
        '
        Me.rb34State.AutoSize = True
        Me.rb34State.Location = New System.Drawing.Point(13, 80)
        Me.rb34State.Name = "rb34State"
        Me.rb34State.Size = New System.Drawing.Size(69, 17)
        Me.rb34State.TabIndex = 2
        Me.rb34State.TabStop = True
        Me.rb34State.Text = "34 Group"
        Me.rb34State.UseVisualStyleBackColor = True
        '
        'rb44State
        '
        Me.rb44State.AutoSize = True
        Me.rb44State.Location = New System.Drawing.Point(13, 47)
        Me.rb44State.Name = "rb44State"
        Me.rb44State.Size = New System.Drawing.Size(69, 17)
        Me.rb44State.TabIndex = 1
        Me.rb44State.TabStop = True
        Me.rb44State.Text = "44 Group"
        Me.rb44State.UseVisualStyleBackColor = True
        '
        'rb53State
        '
        Me.rb53State.AutoSize = True
        Me.rb53State.Location = New System.Drawing.Point(13, 16)
        Me.rb53State.Name = "rb53State"
        Me.rb53State.Size = New System.Drawing.Size(69, 17)
        Me.rb53State.TabIndex = 0
        Me.rb53State.TabStop = True
        Me.rb53State.Text = "53 Group"
        Me.rb53State.UseVisualStyleBackColor = True
        '
        'lvState
        '
        Me.lvState.FullRowSelect = True
        Me.lvState.GridLines = True
        Me.lvState.HideSelection = False
        Me.lvState.Location = New System.Drawing.Point(16, 23)
        Me.lvState.MultiSelect = False
        Me.lvState.Name = "lvState"
        Me.lvState.Size = New System.Drawing.Size(534, 96)
        Me.lvState.TabIndex = 0
        Me.lvState.UseCompatibleStateImageBehavior = False
        Me.lvState.View = System.Windows.Forms.View.Details
        '
        'btnEditCMI
        '
        Me.btnEditCMI.AccessibleName = "Edit CMI Sets.  Press spacebar to activate."
        Me.btnEditCMI.Enabled = False
        Me.btnEditCMI.Location = New System.Drawing.Point(87, 545)
        Me.btnEditCMI.Name = "btnEditCMI"
        Me.btnEditCMI.Size = New System.Drawing.Size(113, 30)
        Me.btnEditCMI.TabIndex = 2
        Me.btnEditCMI.Text = "&Edit CMI Sets"
        Me.btnEditCMI.UseVisualStyleBackColor = True
        Me.btnEditCMI.Visible = False
        '
        'btnRestoreDefaults
        '
        Me.btnRestoreDefaults.Location = New System.Drawing.Point(206, 545)
        Me.btnRestoreDefaults.Name = "btnRestoreDefaults"
        Me.btnRestoreDefaults.Size = New System.Drawing.Size(117, 30)
        Me.btnRestoreDefaults.TabIndex = 3
        Me.btnRestoreDefaults.Text = "&Restore Defaults"
        Me.btnRestoreDefaults.UseVisualStyleBackColor = True
        '
        'btnValidate
        '
        Me.btnValidate.Location = New System.Drawing.Point(329, 545)
        Me.btnValidate.Name = "btnValidate"
        Me.btnValidate.Size = New System.Drawing.Size(130, 30)
        Me.btnValidate.TabIndex = 4
        Me.btnValidate.Text = "&Validate and Save"
        Me.btnValidate.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(465, 545)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(116, 30)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmGrouper
        '
        Me.AccessibleName = "RAVEN RUG Grouper Configuration Utility"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(593, 587)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnValidate)
        Me.Controls.Add(Me.btnRestoreDefaults)
        Me.Controls.Add(Me.btnEditCMI)
        Me.Controls.Add(Me.gbMedicaid)
        Me.Controls.Add(Me.gbMedicare)
        Me.Name = "frmGrouper"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RAVEN RUG Grouper Configuration Utility"
        Me.gbMedicare.ResumeLayout(False)
        Me.gbMedicare.PerformLayout()
        Me.gbCalcMedicare.ResumeLayout(False)
        Me.gbCalcMedicare.PerformLayout()
        Me.gbMedicareRUGModel.ResumeLayout(False)
        Me.gbMedicareRUGModel.PerformLayout()
        Me.gbMedicaid.ResumeLayout(False)
        Me.gbMedicaid.PerformLayout()
        Me.gbCalcMethState.ResumeLayout(False)
        Me.gbCalcMethState.PerformLayout()
        Me.gbRUGModelState.ResumeLayout(False)
        Me.gbRUGModelState.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents gbMedicare As System.Windows.Forms.GroupBox
    Friend WithEvents gbMedicaid As System.Windows.Forms.GroupBox
    Friend WithEvents btnEditCMI As System.Windows.Forms.Button
    Friend WithEvents btnRestoreDefaults As System.Windows.Forms.Button
    Friend WithEvents btnValidate As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lvMedicare As System.Windows.Forms.ListView
    Friend WithEvents lvState As System.Windows.Forms.ListView
    Friend WithEvents gbMedicareRUGModel As System.Windows.Forms.GroupBox
    Friend WithEvents rb34Medicare As System.Windows.Forms.RadioButton
    Friend WithEvents rb44Medicare As System.Windows.Forms.RadioButton
    Friend WithEvents rb53Medicare As System.Windows.Forms.RadioButton
    Friend WithEvents gbCalcMedicare As System.Windows.Forms.GroupBox
    Friend WithEvents rbCalcMethNoneMedicare As System.Windows.Forms.RadioButton
    Friend WithEvents rbCalcMethMedicareMedicare As System.Windows.Forms.RadioButton
    Friend WithEvents btnUpdateMedicareRugOptions As System.Windows.Forms.Button
    Friend WithEvents lblCMISetMedicare As System.Windows.Forms.Label
    Friend WithEvents cmbCMISetMedicare As System.Windows.Forms.ComboBox
    Friend WithEvents lblEndDateMedicare As System.Windows.Forms.Label
    Friend WithEvents lblBeginDateMedicare As System.Windows.Forms.Label
    Friend WithEvents txtEndDateMedicare As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtBeginDateMedicare As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtEndDateState As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtBeginDateState As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblEndDateState As System.Windows.Forms.Label
    Friend WithEvents lblBeginDateState As System.Windows.Forms.Label
    Friend WithEvents btnUpdateStateRUGOptions As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbCMISetState As System.Windows.Forms.ComboBox
    Friend WithEvents gbCalcMethState As System.Windows.Forms.GroupBox
    Friend WithEvents rbCalcMethNoneState As System.Windows.Forms.RadioButton
    Friend WithEvents rbCalcMethMedicareState As System.Windows.Forms.RadioButton
    Friend WithEvents gbRUGModelState As System.Windows.Forms.GroupBox
    Friend WithEvents rb34State As System.Windows.Forms.RadioButton
    Friend WithEvents rb44State As System.Windows.Forms.RadioButton
    Friend WithEvents rb53State As System.Windows.Forms.RadioButton
    Friend WithEvents rbCalcMethHierState As System.Windows.Forms.RadioButton
    Friend WithEvents rbCalcMethIndexState As System.Windows.Forms.RadioButton
    Friend WithEvents btnDelState As System.Windows.Forms.Button
    Friend WithEvents btnAddState As System.Windows.Forms.Button
End Class
