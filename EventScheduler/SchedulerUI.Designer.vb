<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchedulerUI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchedulerUI))
        Me.panelTasks = New Lordelix.Forms.AlphaGradientPanel()
        Me.ColorWithAlpha2 = New Lordelix.Forms.ColorWithAlpha()
        Me.ColorWithAlpha1 = New Lordelix.Forms.ColorWithAlpha()
        Me.OK_Button = New Lordelix.Forms.GlassButton()
        Me.lstTasks = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.CMenuStrip = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.InsertToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExecuteTaskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblTitleListPane = New System.Windows.Forms.Label()
        Me.panelTask = New Lordelix.Forms.AlphaGradientPanel()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.cmbPostAction = New System.Windows.Forms.ComboBox()
        Me.PostAction = New System.Windows.Forms.Label()
        Me.dtEndValidTime = New System.Windows.Forms.DateTimePicker()
        Me.RunOnlyOnTimes = New System.Windows.Forms.Label()
        Me.lblTaskName = New System.Windows.Forms.Label()
        Me.chklstSelectedDays = New System.Windows.Forms.CheckedListBox()
        Me.lblRunOnlyOnDays = New System.Windows.Forms.Label()
        Me.dtStartTime = New System.Windows.Forms.DateTimePicker()
        Me.lblTaskType = New System.Windows.Forms.Label()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.txtName = New System.Windows.Forms.TextBox()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.dtInterval = New System.Windows.Forms.DateTimePicker()
        Me.lblInterval = New System.Windows.Forms.Label()
        Me.dtBeginValidTime = New System.Windows.Forms.DateTimePicker()
        Me.Action = New System.Windows.Forms.Label()
        Me.cmbAction = New System.Windows.Forms.ComboBox()
        Me.btnUpdate = New Lordelix.Forms.GlassButton()
        Me.btnBack = New Lordelix.Forms.GlassButton()
        Me.btnParameters = New Lordelix.Forms.GlassButton()
        Me.btnPostActionParameter = New Lordelix.Forms.GlassButton()
        Me.lblTitleDetailsPane = New System.Windows.Forms.Label()
        Me.ColorWithAlpha3 = New Lordelix.Forms.ColorWithAlpha()
        Me.ColorWithAlpha4 = New Lordelix.Forms.ColorWithAlpha()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.panelTasks.SuspendLayout()
        Me.CMenuStrip.SuspendLayout()
        Me.panelTask.SuspendLayout()
        Me.TableLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelTasks
        '
        Me.panelTasks.BackColor = System.Drawing.Color.Transparent
        Me.panelTasks.Border = True
        Me.panelTasks.BorderColor = System.Drawing.Color.Navy
        Me.panelTasks.Colors.Add(Me.ColorWithAlpha2)
        Me.panelTasks.Colors.Add(Me.ColorWithAlpha1)
        Me.panelTasks.ContentPadding = New System.Windows.Forms.Padding(0)
        Me.panelTasks.Controls.Add(Me.OK_Button)
        Me.panelTasks.Controls.Add(Me.lstTasks)
        Me.panelTasks.Controls.Add(Me.lblTitleListPane)
        Me.panelTasks.CornerRadius = 8
        Me.panelTasks.Corners = CType(0, Lordelix.Forms.Corner)
        Me.panelTasks.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTasks.Gradient = True
        Me.panelTasks.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.panelTasks.GradientOffset = 1.0!
        Me.panelTasks.GradientSize = New System.Drawing.Size(0, 0)
        Me.panelTasks.GradientWrapMode = System.Drawing.Drawing2D.WrapMode.Tile
        Me.panelTasks.Grayscale = False
        Me.panelTasks.Image = CType(resources.GetObject("panelTasks.Image"), System.Drawing.Image)
        Me.panelTasks.ImageAlpha = 90
        Me.panelTasks.ImagePadding = New System.Windows.Forms.Padding(5)
        Me.panelTasks.ImagePosition = CType(2, Lordelix.Forms.ImagePosition)
        Me.panelTasks.ImageSize = New System.Drawing.Size(32, 32)
        Me.panelTasks.Location = New System.Drawing.Point(0, 0)
        Me.panelTasks.Name = "panelTasks"
        Me.panelTasks.Rounded = True
        Me.panelTasks.Size = New System.Drawing.Size(431, 361)
        Me.panelTasks.TabIndex = 2
        '
        'ColorWithAlpha2
        '
        Me.ColorWithAlpha2.Alpha = 255
        Me.ColorWithAlpha2.Color = System.Drawing.SystemColors.Desktop
        Me.ColorWithAlpha2.Parent = Me.panelTask
        '
        'ColorWithAlpha1
        '
        Me.ColorWithAlpha1.Alpha = 255
        Me.ColorWithAlpha1.Color = System.Drawing.Color.White
        Me.ColorWithAlpha1.Parent = Me.panelTask
        '
        'OK_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(14, 330)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(409, 24)
        Me.OK_Button.TabIndex = 28
        Me.OK_Button.Text = "&Close"
        '
        'lstTasks
        '
        Me.lstTasks.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstTasks.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstTasks.ContextMenuStrip = Me.CMenuStrip
        Me.lstTasks.FullRowSelect = True
        Me.lstTasks.GridLines = True
        Me.lstTasks.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lstTasks.Location = New System.Drawing.Point(14, 43)
        Me.lstTasks.MultiSelect = False
        Me.lstTasks.Name = "lstTasks"
        Me.lstTasks.Size = New System.Drawing.Size(409, 282)
        Me.lstTasks.TabIndex = 20
        Me.lstTasks.UseCompatibleStateImageBehavior = False
        Me.lstTasks.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Type"
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Last Run"
        Me.ColumnHeader3.Width = 104
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Next Run"
        Me.ColumnHeader4.Width = 104
        '
        'CMenuStrip
        '
        Me.CMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertToolStripMenuItem, Me.ShowToolStripMenuItem, Me.ToolStripSeparator2, Me.ExecuteTaskToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteToolStripMenuItem})
        Me.CMenuStrip.Name = "ContextMenuStrip"
        Me.CMenuStrip.Size = New System.Drawing.Size(148, 104)
        '
        'InsertToolStripMenuItem
        '
        Me.InsertToolStripMenuItem.Image = CType(resources.GetObject("InsertToolStripMenuItem.Image"), System.Drawing.Image)
        Me.InsertToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.InsertToolStripMenuItem.Name = "InsertToolStripMenuItem"
        Me.InsertToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.InsertToolStripMenuItem.Text = "&New task"
        '
        'ShowToolStripMenuItem
        '
        Me.ShowToolStripMenuItem.Image = CType(resources.GetObject("ShowToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ShowToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.ShowToolStripMenuItem.Name = "ShowToolStripMenuItem"
        Me.ShowToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ShowToolStripMenuItem.Text = "&Edit task"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(144, 6)
        '
        'ExecuteTaskToolStripMenuItem
        '
        Me.ExecuteTaskToolStripMenuItem.Image = CType(resources.GetObject("ExecuteTaskToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ExecuteTaskToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ExecuteTaskToolStripMenuItem.Name = "ExecuteTaskToolStripMenuItem"
        Me.ExecuteTaskToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.ExecuteTaskToolStripMenuItem.Text = "E&xecute task"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(144, 6)
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = CType(resources.GetObject("DeleteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DeleteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.White
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        Me.DeleteToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.DeleteToolStripMenuItem.Text = "&Delete task"
        '
        'lblTitleListPane
        '
        Me.lblTitleListPane.AutoSize = True
        Me.lblTitleListPane.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleListPane.ForeColor = System.Drawing.Color.White
        Me.lblTitleListPane.Location = New System.Drawing.Point(12, 9)
        Me.lblTitleListPane.Name = "lblTitleListPane"
        Me.lblTitleListPane.Size = New System.Drawing.Size(185, 25)
        Me.lblTitleListPane.TabIndex = 3
        Me.lblTitleListPane.Text = "Scheduled Tasks"
        '
        'panelTask
        '
        Me.panelTask.BackColor = System.Drawing.Color.Transparent
        Me.panelTask.Border = True
        Me.panelTask.BorderColor = System.Drawing.Color.Navy
        Me.panelTask.Colors.Add(Me.ColorWithAlpha2)
        Me.panelTask.Colors.Add(Me.ColorWithAlpha1)
        Me.panelTask.ContentPadding = New System.Windows.Forms.Padding(0)
        Me.panelTask.Controls.Add(Me.TableLayoutPanel)
        Me.panelTask.Controls.Add(Me.lblTitleDetailsPane)
        Me.panelTask.CornerRadius = 8
        Me.panelTask.Corners = CType(0, Lordelix.Forms.Corner)
        Me.panelTask.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelTask.Gradient = True
        Me.panelTask.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal
        Me.panelTask.GradientOffset = 1.0!
        Me.panelTask.GradientSize = New System.Drawing.Size(0, 0)
        Me.panelTask.GradientWrapMode = System.Drawing.Drawing2D.WrapMode.Tile
        Me.panelTask.Grayscale = False
        Me.panelTask.Image = CType(resources.GetObject("panelTask.Image"), System.Drawing.Image)
        Me.panelTask.ImageAlpha = 95
        Me.panelTask.ImagePadding = New System.Windows.Forms.Padding(5)
        Me.panelTask.ImagePosition = CType(2, Lordelix.Forms.ImagePosition)
        Me.panelTask.ImageSize = New System.Drawing.Size(32, 32)
        Me.panelTask.Location = New System.Drawing.Point(0, 0)
        Me.panelTask.Name = "panelTask"
        Me.panelTask.Rounded = True
        Me.panelTask.Size = New System.Drawing.Size(431, 361)
        Me.panelTask.TabIndex = 5
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel.ColumnCount = 3
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.Controls.Add(Me.cmbPostAction, 1, 7)
        Me.TableLayoutPanel.Controls.Add(Me.PostAction, 0, 7)
        Me.TableLayoutPanel.Controls.Add(Me.dtEndValidTime, 2, 5)
        Me.TableLayoutPanel.Controls.Add(Me.RunOnlyOnTimes, 0, 5)
        Me.TableLayoutPanel.Controls.Add(Me.lblTaskName, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.chklstSelectedDays, 1, 4)
        Me.TableLayoutPanel.Controls.Add(Me.lblRunOnlyOnDays, 0, 4)
        Me.TableLayoutPanel.Controls.Add(Me.dtStartTime, 1, 2)
        Me.TableLayoutPanel.Controls.Add(Me.lblTaskType, 0, 1)
        Me.TableLayoutPanel.Controls.Add(Me.cmbType, 1, 1)
        Me.TableLayoutPanel.Controls.Add(Me.txtName, 1, 0)
        Me.TableLayoutPanel.Controls.Add(Me.lblStartTime, 0, 2)
        Me.TableLayoutPanel.Controls.Add(Me.dtInterval, 1, 3)
        Me.TableLayoutPanel.Controls.Add(Me.lblInterval, 0, 3)
        Me.TableLayoutPanel.Controls.Add(Me.dtBeginValidTime, 1, 5)
        Me.TableLayoutPanel.Controls.Add(Me.Action, 0, 6)
        Me.TableLayoutPanel.Controls.Add(Me.cmbAction, 1, 6)
        Me.TableLayoutPanel.Controls.Add(Me.btnUpdate, 1, 8)
        Me.TableLayoutPanel.Controls.Add(Me.btnBack, 2, 8)
        Me.TableLayoutPanel.Controls.Add(Me.btnParameters, 2, 6)
        Me.TableLayoutPanel.Controls.Add(Me.btnPostActionParameter, 2, 7)
        Me.TableLayoutPanel.Location = New System.Drawing.Point(14, 45)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.TableLayoutPanel.RowCount = 9
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel.Size = New System.Drawing.Size(406, 307)
        Me.TableLayoutPanel.TabIndex = 14
        '
        'cmbPostAction
        '
        Me.cmbPostAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbPostAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPostAction.FormattingEnabled = True
        Me.cmbPostAction.Location = New System.Drawing.Point(180, 242)
        Me.cmbPostAction.Name = "cmbPostAction"
        Me.cmbPostAction.Size = New System.Drawing.Size(131, 21)
        Me.cmbPostAction.TabIndex = 23
        '
        'PostAction
        '
        Me.PostAction.AutoSize = True
        Me.PostAction.ForeColor = System.Drawing.Color.White
        Me.PostAction.Location = New System.Drawing.Point(3, 239)
        Me.PostAction.Name = "PostAction"
        Me.PostAction.Size = New System.Drawing.Size(65, 13)
        Me.PostAction.TabIndex = 22
        Me.PostAction.Text = "Post Action:"
        '
        'dtEndValidTime
        '
        Me.dtEndValidTime.CustomFormat = "HH:mm"
        Me.dtEndValidTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtEndValidTime.Enabled = False
        Me.dtEndValidTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtEndValidTime.Location = New System.Drawing.Point(317, 186)
        Me.dtEndValidTime.Name = "dtEndValidTime"
        Me.dtEndValidTime.ShowUpDown = True
        Me.dtEndValidTime.Size = New System.Drawing.Size(86, 21)
        Me.dtEndValidTime.TabIndex = 21
        '
        'RunOnlyOnTimes
        '
        Me.RunOnlyOnTimes.AutoSize = True
        Me.RunOnlyOnTimes.ForeColor = System.Drawing.Color.White
        Me.RunOnlyOnTimes.Location = New System.Drawing.Point(3, 183)
        Me.RunOnlyOnTimes.Name = "RunOnlyOnTimes"
        Me.RunOnlyOnTimes.Size = New System.Drawing.Size(156, 13)
        Me.RunOnlyOnTimes.TabIndex = 12
        Me.RunOnlyOnTimes.Text = "Run only between these times:"
        '
        'lblTaskName
        '
        Me.lblTaskName.AutoSize = True
        Me.lblTaskName.ForeColor = System.Drawing.Color.White
        Me.lblTaskName.Location = New System.Drawing.Point(3, 1)
        Me.lblTaskName.Name = "lblTaskName"
        Me.lblTaskName.Size = New System.Drawing.Size(63, 13)
        Me.lblTaskName.TabIndex = 8
        Me.lblTaskName.Text = "Task Name:"
        '
        'chklstSelectedDays
        '
        Me.chklstSelectedDays.CheckOnClick = True
        Me.TableLayoutPanel.SetColumnSpan(Me.chklstSelectedDays, 2)
        Me.chklstSelectedDays.ColumnWidth = 80
        Me.chklstSelectedDays.FormattingEnabled = True
        Me.chklstSelectedDays.Items.AddRange(New Object() {"Sunday", "Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday"})
        Me.chklstSelectedDays.Location = New System.Drawing.Point(180, 112)
        Me.chklstSelectedDays.MultiColumn = True
        Me.chklstSelectedDays.Name = "chklstSelectedDays"
        Me.chklstSelectedDays.Size = New System.Drawing.Size(223, 68)
        Me.chklstSelectedDays.TabIndex = 6
        '
        'lblRunOnlyOnDays
        '
        Me.lblRunOnlyOnDays.AutoSize = True
        Me.lblRunOnlyOnDays.ForeColor = System.Drawing.Color.White
        Me.lblRunOnlyOnDays.Location = New System.Drawing.Point(3, 109)
        Me.lblRunOnlyOnDays.Name = "lblRunOnlyOnDays"
        Me.lblRunOnlyOnDays.Size = New System.Drawing.Size(124, 13)
        Me.lblRunOnlyOnDays.TabIndex = 11
        Me.lblRunOnlyOnDays.Text = "Run only on these days:"
        '
        'dtStartTime
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.dtStartTime, 2)
        Me.dtStartTime.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.dtStartTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtStartTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtStartTime.Location = New System.Drawing.Point(180, 58)
        Me.dtStartTime.Name = "dtStartTime"
        Me.dtStartTime.ShowUpDown = True
        Me.dtStartTime.Size = New System.Drawing.Size(223, 21)
        Me.dtStartTime.TabIndex = 4
        '
        'lblTaskType
        '
        Me.lblTaskType.AutoSize = True
        Me.lblTaskType.ForeColor = System.Drawing.Color.White
        Me.lblTaskType.Location = New System.Drawing.Point(3, 28)
        Me.lblTaskType.Name = "lblTaskType"
        Me.lblTaskType.Size = New System.Drawing.Size(81, 13)
        Me.lblTaskType.TabIndex = 7
        Me.lblTaskType.Text = "Schedule Type:"
        '
        'cmbType
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.cmbType, 2)
        Me.cmbType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Items.AddRange(New Object() {"Run once", "At regular intervals", "Daily", "Weekly", "Monthly"})
        Me.cmbType.Location = New System.Drawing.Point(180, 31)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(223, 21)
        Me.cmbType.TabIndex = 3
        '
        'txtName
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.txtName, 2)
        Me.txtName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtName.Location = New System.Drawing.Point(180, 4)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(223, 21)
        Me.txtName.TabIndex = 2
        '
        'lblStartTime
        '
        Me.lblStartTime.AutoSize = True
        Me.lblStartTime.ForeColor = System.Drawing.Color.White
        Me.lblStartTime.Location = New System.Drawing.Point(3, 55)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(60, 13)
        Me.lblStartTime.TabIndex = 10
        Me.lblStartTime.Text = "Start Time:"
        '
        'dtInterval
        '
        Me.TableLayoutPanel.SetColumnSpan(Me.dtInterval, 2)
        Me.dtInterval.CustomFormat = "HH:mm"
        Me.dtInterval.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtInterval.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtInterval.Location = New System.Drawing.Point(180, 85)
        Me.dtInterval.MaxDate = New Date(2000, 1, 1, 23, 59, 59, 0)
        Me.dtInterval.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtInterval.Name = "dtInterval"
        Me.dtInterval.ShowUpDown = True
        Me.dtInterval.Size = New System.Drawing.Size(223, 21)
        Me.dtInterval.TabIndex = 5
        Me.dtInterval.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        Me.dtInterval.Visible = False
        '
        'lblInterval
        '
        Me.lblInterval.AutoSize = True
        Me.lblInterval.ForeColor = System.Drawing.Color.White
        Me.lblInterval.Location = New System.Drawing.Point(3, 82)
        Me.lblInterval.Name = "lblInterval"
        Me.lblInterval.Size = New System.Drawing.Size(49, 13)
        Me.lblInterval.TabIndex = 16
        Me.lblInterval.Text = "Interval:"
        Me.lblInterval.Visible = False
        '
        'dtBeginValidTime
        '
        Me.dtBeginValidTime.CustomFormat = "HH:mm"
        Me.dtBeginValidTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dtBeginValidTime.Enabled = False
        Me.dtBeginValidTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtBeginValidTime.Location = New System.Drawing.Point(180, 186)
        Me.dtBeginValidTime.Name = "dtBeginValidTime"
        Me.dtBeginValidTime.ShowCheckBox = True
        Me.dtBeginValidTime.ShowUpDown = True
        Me.dtBeginValidTime.Size = New System.Drawing.Size(131, 21)
        Me.dtBeginValidTime.TabIndex = 7
        '
        'Action
        '
        Me.Action.AutoSize = True
        Me.Action.ForeColor = System.Drawing.Color.White
        Me.Action.Location = New System.Drawing.Point(3, 210)
        Me.Action.Name = "Action"
        Me.Action.Size = New System.Drawing.Size(41, 13)
        Me.Action.TabIndex = 19
        Me.Action.Text = "Action:"
        '
        'cmbAction
        '
        Me.cmbAction.Dock = System.Windows.Forms.DockStyle.Fill
        Me.cmbAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbAction.FormattingEnabled = True
        Me.cmbAction.Location = New System.Drawing.Point(180, 213)
        Me.cmbAction.Name = "cmbAction"
        Me.cmbAction.Size = New System.Drawing.Size(131, 21)
        Me.cmbAction.TabIndex = 9
        '
        'btnUpdate
        '
        Me.btnUpdate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUpdate.Location = New System.Drawing.Point(225, 281)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(86, 23)
        Me.btnUpdate.TabIndex = 27
        Me.btnUpdate.Text = "&OK"
        '
        'btnBack
        '
        Me.btnBack.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBack.Location = New System.Drawing.Point(317, 281)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(86, 23)
        Me.btnBack.TabIndex = 28
        Me.btnBack.Text = "Cancel"
        '
        'btnParameters
        '
        Me.btnParameters.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnParameters.Location = New System.Drawing.Point(317, 213)
        Me.btnParameters.Name = "btnParameters"
        Me.btnParameters.Size = New System.Drawing.Size(86, 23)
        Me.btnParameters.TabIndex = 29
        Me.btnParameters.Text = "Settings..."
        '
        'btnPostActionParameter
        '
        Me.btnPostActionParameter.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPostActionParameter.Location = New System.Drawing.Point(317, 242)
        Me.btnPostActionParameter.Name = "btnPostActionParameter"
        Me.btnPostActionParameter.Size = New System.Drawing.Size(86, 23)
        Me.btnPostActionParameter.TabIndex = 30
        Me.btnPostActionParameter.Text = "Settings..."
        '
        'lblTitleDetailsPane
        '
        Me.lblTitleDetailsPane.AutoSize = True
        Me.lblTitleDetailsPane.Font = New System.Drawing.Font("Tahoma", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitleDetailsPane.ForeColor = System.Drawing.Color.White
        Me.lblTitleDetailsPane.Location = New System.Drawing.Point(9, 6)
        Me.lblTitleDetailsPane.Name = "lblTitleDetailsPane"
        Me.lblTitleDetailsPane.Size = New System.Drawing.Size(138, 25)
        Me.lblTitleDetailsPane.TabIndex = 3
        Me.lblTitleDetailsPane.Text = "Task details"
        '
        'ColorWithAlpha3
        '
        Me.ColorWithAlpha3.Alpha = 255
        Me.ColorWithAlpha3.Color = System.Drawing.Color.WhiteSmoke
        Me.ColorWithAlpha3.Parent = Nothing
        '
        'ColorWithAlpha4
        '
        Me.ColorWithAlpha4.Alpha = 255
        Me.ColorWithAlpha4.Color = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ColorWithAlpha4.Parent = Nothing
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 38.52459!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 61.47541!))
        Me.TableLayoutPanel3.Controls.Add(Me.Label4, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(200, 100)
        Me.TableLayoutPanel3.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Task Name:"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(28, 172)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.ShowUpDown = True
        Me.DateTimePicker1.Size = New System.Drawing.Size(36, 20)
        Me.DateTimePicker1.TabIndex = 11
        '
        'SchedulerUI
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(431, 361)
        Me.Controls.Add(Me.panelTask)
        Me.Controls.Add(Me.panelTasks)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SchedulerUI"
        Me.Opacity = 0.95R
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheduler Settings"
        Me.TopMost = True
        Me.TransparencyKey = System.Drawing.Color.DimGray
        Me.panelTasks.ResumeLayout(False)
        Me.panelTasks.PerformLayout()
        Me.CMenuStrip.ResumeLayout(False)
        Me.panelTask.ResumeLayout(False)
        Me.panelTask.PerformLayout()
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelTasks As Lordelix.Forms.AlphaGradientPanel
    Friend WithEvents ColorWithAlpha1 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents ColorWithAlpha2 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents lstTasks As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblTitleListPane As System.Windows.Forms.Label
    Friend WithEvents CMenuStrip As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents InsertToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColorWithAlpha3 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents ColorWithAlpha4 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents panelTask As Lordelix.Forms.AlphaGradientPanel
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RunOnlyOnTimes As System.Windows.Forms.Label
    Friend WithEvents lblTaskName As System.Windows.Forms.Label
    Friend WithEvents chklstSelectedDays As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblRunOnlyOnDays As System.Windows.Forms.Label
    Friend WithEvents dtStartTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblTaskType As System.Windows.Forms.Label
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblStartTime As System.Windows.Forms.Label
    Friend WithEvents lblTitleDetailsPane As System.Windows.Forms.Label
    Friend WithEvents ExecuteTaskToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents dtInterval As System.Windows.Forms.DateTimePicker
    Friend WithEvents lblInterval As System.Windows.Forms.Label
    Friend WithEvents dtBeginValidTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbAction As System.Windows.Forms.ComboBox
    Friend WithEvents Action As System.Windows.Forms.Label
    Friend WithEvents dtEndValidTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmbPostAction As System.Windows.Forms.ComboBox
    Friend WithEvents PostAction As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As Lordelix.Forms.GlassButton
    Friend WithEvents OK_Button As Lordelix.Forms.GlassButton
    Friend WithEvents btnBack As Lordelix.Forms.GlassButton
    Friend WithEvents btnParameters As Lordelix.Forms.GlassButton
    Friend WithEvents btnPostActionParameter As Lordelix.Forms.GlassButton

End Class
