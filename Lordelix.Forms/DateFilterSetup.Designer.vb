<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DateFilterSetup
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.rbCurrentMonth = New System.Windows.Forms.RadioButton
        Me.rbLastWeek = New System.Windows.Forms.RadioButton
        Me.rbCurrentWeek = New System.Windows.Forms.RadioButton
        Me.rbYesterday = New System.Windows.Forms.RadioButton
        Me.rbToday = New System.Windows.Forms.RadioButton
        Me.rbNone = New System.Windows.Forms.RadioButton
        Me.rbLastMonth = New System.Windows.Forms.RadioButton
        Me.lblTo = New System.Windows.Forms.Label
        Me.dtpTo = New System.Windows.Forms.DateTimePicker
        Me.lblFrom = New System.Windows.Forms.Label
        Me.grpDateFilter = New System.Windows.Forms.GroupBox
        Me.dtpFrom = New System.Windows.Forms.DateTimePicker
        Me.rbFreeSelection = New System.Windows.Forms.RadioButton
        Me.grpDateFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'rbCurrentMonth
        '
        Me.rbCurrentMonth.AutoSize = True
        Me.rbCurrentMonth.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbCurrentMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCurrentMonth.Location = New System.Drawing.Point(6, 88)
        Me.rbCurrentMonth.Name = "rbCurrentMonth"
        Me.rbCurrentMonth.Size = New System.Drawing.Size(95, 17)
        Me.rbCurrentMonth.TabIndex = 5
        Me.rbCurrentMonth.Text = "Current Month"
        Me.rbCurrentMonth.UseVisualStyleBackColor = True
        '
        'rbLastWeek
        '
        Me.rbLastWeek.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbLastWeek.AutoSize = True
        Me.rbLastWeek.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbLastWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbLastWeek.Location = New System.Drawing.Point(119, 65)
        Me.rbLastWeek.Name = "rbLastWeek"
        Me.rbLastWeek.Size = New System.Drawing.Size(75, 17)
        Me.rbLastWeek.TabIndex = 4
        Me.rbLastWeek.Text = "Last Week"
        Me.rbLastWeek.UseVisualStyleBackColor = True
        '
        'rbCurrentWeek
        '
        Me.rbCurrentWeek.AutoSize = True
        Me.rbCurrentWeek.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbCurrentWeek.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbCurrentWeek.Location = New System.Drawing.Point(6, 65)
        Me.rbCurrentWeek.Name = "rbCurrentWeek"
        Me.rbCurrentWeek.Size = New System.Drawing.Size(92, 17)
        Me.rbCurrentWeek.TabIndex = 3
        Me.rbCurrentWeek.Text = "Current Week"
        Me.rbCurrentWeek.UseVisualStyleBackColor = True
        '
        'rbYesterday
        '
        Me.rbYesterday.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbYesterday.AutoSize = True
        Me.rbYesterday.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbYesterday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbYesterday.Location = New System.Drawing.Point(119, 42)
        Me.rbYesterday.Name = "rbYesterday"
        Me.rbYesterday.Size = New System.Drawing.Size(74, 17)
        Me.rbYesterday.TabIndex = 2
        Me.rbYesterday.Text = "Yesterday"
        Me.rbYesterday.UseVisualStyleBackColor = True
        '
        'rbToday
        '
        Me.rbToday.AutoSize = True
        Me.rbToday.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbToday.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbToday.Location = New System.Drawing.Point(6, 42)
        Me.rbToday.Name = "rbToday"
        Me.rbToday.Size = New System.Drawing.Size(55, 17)
        Me.rbToday.TabIndex = 1
        Me.rbToday.Text = "Today"
        Me.rbToday.UseVisualStyleBackColor = True
        '
        'rbNone
        '
        Me.rbNone.AutoSize = True
        Me.rbNone.Checked = True
        Me.rbNone.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbNone.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbNone.Location = New System.Drawing.Point(6, 19)
        Me.rbNone.Name = "rbNone"
        Me.rbNone.Size = New System.Drawing.Size(50, 17)
        Me.rbNone.TabIndex = 0
        Me.rbNone.TabStop = True
        Me.rbNone.Text = "None"
        Me.rbNone.UseVisualStyleBackColor = True
        '
        'rbLastMonth
        '
        Me.rbLastMonth.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.rbLastMonth.AutoSize = True
        Me.rbLastMonth.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbLastMonth.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbLastMonth.Location = New System.Drawing.Point(119, 88)
        Me.rbLastMonth.Name = "rbLastMonth"
        Me.rbLastMonth.Size = New System.Drawing.Size(78, 17)
        Me.rbLastMonth.TabIndex = 6
        Me.rbLastMonth.Text = "Last Month"
        Me.rbLastMonth.UseVisualStyleBackColor = True
        '
        'lblTo
        '
        Me.lblTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTo.AutoSize = True
        Me.lblTo.Enabled = False
        Me.lblTo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblTo.Location = New System.Drawing.Point(118, 132)
        Me.lblTo.Name = "lblTo"
        Me.lblTo.Size = New System.Drawing.Size(19, 13)
        Me.lblTo.TabIndex = 11
        Me.lblTo.Text = "To"
        '
        'dtpTo
        '
        Me.dtpTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtpTo.Enabled = False
        Me.dtpTo.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpTo.Location = New System.Drawing.Point(116, 148)
        Me.dtpTo.Name = "dtpTo"
        Me.dtpTo.Size = New System.Drawing.Size(92, 21)
        Me.dtpTo.TabIndex = 10
        '
        'lblFrom
        '
        Me.lblFrom.AutoSize = True
        Me.lblFrom.Enabled = False
        Me.lblFrom.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.lblFrom.Location = New System.Drawing.Point(8, 132)
        Me.lblFrom.Name = "lblFrom"
        Me.lblFrom.Size = New System.Drawing.Size(31, 13)
        Me.lblFrom.TabIndex = 9
        Me.lblFrom.Text = "From"
        '
        'grpDateFilter
        '
        Me.grpDateFilter.BackColor = System.Drawing.Color.White
        Me.grpDateFilter.Controls.Add(Me.lblTo)
        Me.grpDateFilter.Controls.Add(Me.dtpTo)
        Me.grpDateFilter.Controls.Add(Me.lblFrom)
        Me.grpDateFilter.Controls.Add(Me.dtpFrom)
        Me.grpDateFilter.Controls.Add(Me.rbFreeSelection)
        Me.grpDateFilter.Controls.Add(Me.rbLastMonth)
        Me.grpDateFilter.Controls.Add(Me.rbCurrentMonth)
        Me.grpDateFilter.Controls.Add(Me.rbLastWeek)
        Me.grpDateFilter.Controls.Add(Me.rbCurrentWeek)
        Me.grpDateFilter.Controls.Add(Me.rbYesterday)
        Me.grpDateFilter.Controls.Add(Me.rbToday)
        Me.grpDateFilter.Controls.Add(Me.rbNone)
        Me.grpDateFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grpDateFilter.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.grpDateFilter.ForeColor = System.Drawing.SystemColors.ControlText
        Me.grpDateFilter.Location = New System.Drawing.Point(0, 0)
        Me.grpDateFilter.Name = "grpDateFilter"
        Me.grpDateFilter.Size = New System.Drawing.Size(218, 183)
        Me.grpDateFilter.TabIndex = 1
        Me.grpDateFilter.TabStop = False
        Me.grpDateFilter.Text = "Date filter"
        '
        'dtpFrom
        '
        Me.dtpFrom.Enabled = False
        Me.dtpFrom.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpFrom.Location = New System.Drawing.Point(6, 148)
        Me.dtpFrom.Name = "dtpFrom"
        Me.dtpFrom.Size = New System.Drawing.Size(92, 21)
        Me.dtpFrom.TabIndex = 8
        '
        'rbFreeSelection
        '
        Me.rbFreeSelection.AutoSize = True
        Me.rbFreeSelection.Font = New System.Drawing.Font("Tahoma", 8.25!)
        Me.rbFreeSelection.ForeColor = System.Drawing.SystemColors.ControlText
        Me.rbFreeSelection.Location = New System.Drawing.Point(6, 111)
        Me.rbFreeSelection.Name = "rbFreeSelection"
        Me.rbFreeSelection.Size = New System.Drawing.Size(92, 17)
        Me.rbFreeSelection.TabIndex = 7
        Me.rbFreeSelection.Text = "Free selection"
        Me.rbFreeSelection.UseVisualStyleBackColor = True
        '
        'DateFilterSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.grpDateFilter)
        Me.Name = "DateFilterSetup"
        Me.Size = New System.Drawing.Size(218, 183)
        Me.grpDateFilter.ResumeLayout(False)
        Me.grpDateFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents rbCurrentMonth As System.Windows.Forms.RadioButton
    Private WithEvents rbLastWeek As System.Windows.Forms.RadioButton
    Private WithEvents rbCurrentWeek As System.Windows.Forms.RadioButton
    Private WithEvents rbYesterday As System.Windows.Forms.RadioButton
    Private WithEvents rbToday As System.Windows.Forms.RadioButton
    Private WithEvents rbNone As System.Windows.Forms.RadioButton
    Private WithEvents rbLastMonth As System.Windows.Forms.RadioButton
    Private WithEvents lblTo As System.Windows.Forms.Label
    Private WithEvents dtpTo As System.Windows.Forms.DateTimePicker
    Private WithEvents lblFrom As System.Windows.Forms.Label
    Private WithEvents grpDateFilter As System.Windows.Forms.GroupBox
    Private WithEvents dtpFrom As System.Windows.Forms.DateTimePicker
    Private WithEvents rbFreeSelection As System.Windows.Forms.RadioButton

End Class
