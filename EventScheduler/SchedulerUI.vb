' A modal Windows Forms dialog that lists the schedules held by Scheduler and lets the user add,
' edit, delete and run them. One shared instance is built on the first ShowSchedules call and
' reused on later calls. Scheduler events reach OnSchedulerEvent, which moves them onto the UI
' thread and keeps lstTasks in step. ShowPanel switches between the list panel and the editor
' panel. An edit removes the old schedule and adds a rebuilt one, and the action parameter arrays
' are held in fields between the editor's controls and OnUpdateSchedule.
Imports System.Windows.Forms
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class SchedulerUI
    ''' <summary>
    ''' Set when a schedule is opened in the editor and cleared by OnInit and by OnUpdateSchedule;
    ''' while it is not Nothing, btnUpdate replaces that schedule instead of adding a new one.
    ''' </summary>
    Private Shared SelectedSchedule As Schedule
    ''' <summary>
    ''' These two values are sent together with SendMessage so that Windows treats a mouse press as
    ''' a press on the title bar, which starts a window move.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = 161
    Private Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' ReleaseCapture lets go of the mouse capture the pressed control took, so the faked title-bar
    ''' message can begin the system move.
    ''' </summary>
    Public Declare Auto Function ReleaseCapture Lib "user32" () As Boolean
    Public Declare Auto Function SendMessage Lib "user32" (ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    ''' <summary>
    ''' A form shown with ShowDialog is hidden, not disposed, when closed, so this instance and its
    ''' subscription are reused each time the dialog opens.
    ''' </summary>
    Private Shared singletonInstance As SchedulerUI = Nothing

    ''' <summary>
    ''' Visible is forced off first because ShowDialog throws on a form that is already visible.
    ''' </summary>
    Public Shared Sub ShowSchedules()
        If singletonInstance Is Nothing Then singletonInstance = New SchedulerUI
        singletonInstance.Visible = False
        singletonInstance.ShowDialog()
    End Sub

    ''' <summary>
    ''' The handler is subscribed before the list is filled. Existing schedules are then replayed as
    ''' EventCreated, so the same code builds rows at start and at run time.
    ''' </summary>
    Private Sub New()
        InitializeComponent()
        OnInit()
        AddHandler Scheduler.OnSchedulerEvent, AddressOf OnSchedulerEvent
        lstTasks.Items.Clear()
        For n As Integer = 0 To Scheduler.Count - 1
            OnSchedulerEvent(SchedulerEventType.EventCreated, Scheduler.GetScheduleAt(n).Name)
        Next
        chklstSelectedDays.Items.Clear()
        ' Item index n equals the DayOfWeek value (0 is Sunday) and is the same index used for
        ' sc.WeekDays. Every day starts checked.
        For n As Integer = 0 To 6
            chklstSelectedDays.Items.Add(CType(n, DayOfWeek).ToString)
            chklstSelectedDays.SetItemChecked(n, True)
        Next
        ' Combo positions match the positions in Scheduler.Actions and Scheduler.PostActions, and
        ' the rest of the form uses SelectedIndex directly as that index.
        cmbAction.Items.Clear()
        For Each action As IActionable In Scheduler.Actions
            cmbAction.Items.Add(action.ActionText)
        Next
        cmbPostAction.Items.Clear()
        For Each action As IActionable In Scheduler.PostActions
            cmbPostAction.Items.Add(action.ActionText)
        Next
    End Sub

    ''' <summary>
    ''' Resets the editor for a new schedule. An exception here, such as an empty Actions or
    ''' PostActions list, is reported in a message box instead of being thrown.
    ''' </summary>
    Private Sub OnInit()
        Try
            txtName.Text = ""
            ' The start time defaults to five minutes ahead, and the valid window defaults to all
            ' of today: 86399 seconds after midnight is 23:59:59.
            dtStartTime.Value = Date.Now.AddMinutes(5)
            dtBeginValidTime.Value = Date.Today
            dtEndValidTime.Value = Date.Today.AddSeconds(86399)
            dtBeginValidTime.Enabled = False
            dtEndValidTime.Enabled = False
            m_action_parameters = Scheduler.Actions(0).ActionParameters
            m_postaction_parameters = Scheduler.PostActions(0).ActionParameters
            chklstSelectedDays.Enabled = False
            dtStartTime.MaxDate = Now.Date.AddDays(59)

            If cmbType.Items.Count > 0 Then cmbType.SelectedIndex = 0
            If cmbAction.Items.Count > 0 Then cmbAction.SelectedIndex = 0
            If cmbPostAction.Items.Count > 0 Then cmbPostAction.SelectedIndex = 0

            ' Clearing SelectedSchedule makes the next update add a schedule rather than replace
            ' one.
            SelectedSchedule = Nothing
        Catch ex As Exception
            MsgBox(ex.Message + vbCrLf + ex.StackTrace, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Delegate Sub SchedulerEventDelegate(ByVal type As SchedulerEventType, ByVal scheduleName As String)
    ''' <summary>
    ''' Must run on the UI thread. Rows are keyed by the schedule name in the first column, and the
    ''' first row with a matching name is used. Column order is name, type, last run, next run, and
    ''' EventInvoked relies on that order when it writes SubItems 2 and 3.
    ''' </summary>
    Private Sub OnSchedulerEventHandler(ByVal type As SchedulerEventType, ByVal scheduleName As String)
        Select Case type
            Case SchedulerEventType.EventCreated
                Dim li As ListViewItem = lstTasks.Items.Add(scheduleName)
                Dim sc As Schedule = Scheduler.GetSchedule(scheduleName)
                li.SubItems.Add(sc.Type.ToString)
                ' Nothing for a Date is its default value of 0001-01-01 00:00:00, so a schedule
                ' that has never run gets an empty last-run cell.
                If sc.LastInvokeTime <> Nothing Then
                    li.SubItems.Add(sc.LastInvokeTime.ToString("dd/MM/yy HH:mm:ss"))
                Else
                    li.SubItems.Add("")
                End If
                li.SubItems.Add(sc.NextInvokeTime.ToString("dd/MM/yy HH:mm:ss"))
                ' As a side effect, the day checklist now shows the weekdays of the row just
                ' added.
                GetScheduleWeekDays(sc)
                lstTasks.Refresh()
            Case SchedulerEventType.EventDeleted
                For n As Integer = 0 To lstTasks.Items.Count - 1
                    If lstTasks.Items(n).Text = scheduleName Then
                        lstTasks.Items.RemoveAt(n)
                        Exit For
                    End If
                Next
                lstTasks.Refresh()
            Case SchedulerEventType.EventInvoked
                For n As Integer = 0 To lstTasks.Items.Count - 1
                    If lstTasks.Items(n).Text = scheduleName Then
                        Dim sc As Schedule = Scheduler.GetSchedule(scheduleName)
                        lstTasks.Items(n).SubItems(2).Text = sc.LastInvokeTime.ToString("dd/MM/yy HH:mm:ss")
                        lstTasks.Items(n).SubItems(3).Text = sc.NextInvokeTime.ToString("dd/MM/yy HH:mm:ss")
                        Exit For
                    End If
                Next
                lstTasks.Refresh()
        End Select
    End Sub
    ''' <summary>
    ''' Events arriving while the form is disposing or disposed are dropped. Invoke is synchronous,
    ''' so the raising thread waits until the list has been updated.
    ''' </summary>
    Public Sub OnSchedulerEvent(ByVal type As SchedulerEventType, ByVal scheduleName As String)
        If Me.Disposing Or Me.IsDisposed Then Return
        If InvokeRequired Then
            Dim d As New SchedulerEventDelegate(AddressOf OnSchedulerEventHandler)
            Me.Invoke(d, New Object() {type, scheduleName})
        Else
            OnSchedulerEventHandler(type, scheduleName)
        End If
    End Sub

    ''' <summary>
    ''' OK writes every schedule out through Scheduler.SaveXml before closing with an OK result.
    ''' This button is only enabled while the list panel is showing.
    ''' </summary>
    Private Sub OnSettingsFormClose(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Scheduler.SaveXml()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any panel other than panelTasks shows the editor. Going back to the list drops the pending
    ''' parameter arrays, and OnInit or OnScheduleDblClk must set them again before the next edit.
    ''' </summary>
    Public Sub ShowPanel(ByVal panel As Lordelix.Forms.AlphaGradientPanel)
        If panel Is panelTasks Then
            OK_Button.Enabled = True
            panelTasks.Visible = True
            panelTask.Visible = False
            m_action_parameters = Nothing
            m_postaction_parameters = Nothing
        Else
            OK_Button.Enabled = False
            panelTasks.Visible = False
            panelTask.Visible = True
        End If
    End Sub
    Private Sub InsertToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertToolStripMenuItem.Click
        OnInit()
        ShowPanel(panelTask)
    End Sub
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        ShowPanel(panelTasks)
    End Sub

    Private Sub SchedulerUI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ShowPanel(panelTasks)
    End Sub

    ''' <summary>
    ''' The end of the valid window can only be edited while the begin picker's check box is ticked.
    ''' </summary>
    Private Sub dtBeginValidTime_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtBeginValidTime.ValueChanged
        If dtBeginValidTime.Checked Then
            dtEndValidTime.Enabled = True
        Else
            dtEndValidTime.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The combo index is cast straight to ScheduleType, so the combo items must be in enum order.
    ''' Only Interval uses the valid window and the interval picker, and both Interval and Daily use
    ''' the day list.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbType.SelectedIndexChanged
        Select Case CType(cmbType.SelectedIndex, ScheduleType)
            Case ScheduleType.RunOnce, ScheduleType.Weekly, ScheduleType.Monthly
                chklstSelectedDays.Enabled = False
                dtBeginValidTime.Enabled = False
                dtEndValidTime.Enabled = False
                lblInterval.Visible = False
                dtInterval.Visible = False
            Case ScheduleType.Interval
                chklstSelectedDays.Enabled = True
                dtBeginValidTime.Enabled = True
                dtEndValidTime.Enabled = True
                lblInterval.Visible = True
                dtInterval.Visible = True
            Case ScheduleType.Daily
                chklstSelectedDays.Enabled = True
                dtBeginValidTime.Enabled = False
                dtEndValidTime.Enabled = False
                lblInterval.Visible = False
                dtInterval.Visible = False
        End Select
    End Sub

    ''' <summary>
    ''' This handler does not touch lstTasks itself. The row goes away only if Scheduler raises
    ''' EventDeleted for the name.
    ''' </summary>
    Private Sub OnDeleteSchedule(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        Dim sc As Schedule = Nothing
        If lstTasks.SelectedItems.Count > 0 Then sc = Scheduler.GetSchedule(lstTasks.SelectedItems(0).Text)
        If sc Is Nothing Then
            MessageBox.Show("No schedule is selected...", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            Scheduler.RemoveSchedule(sc)
        End If
    End Sub

    ''' <summary>
    ''' The schedule is rebuilt from the editor controls. When an existing schedule is being edited,
    ''' it is removed by name first and its LastInvokeTime is carried over. A new schedule keeps the
    ''' default Date, which the list then shows as blank.
    ''' </summary>
    Private Sub OnUpdateSchedule(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        If txtName.Text.Trim = "" Then
            MsgBox("Please insert a valid name for the task!", MsgBoxStyle.Critical, "Error")
            Return
        End If
        Try
            Dim sc As Schedule = Nothing
            Dim lastInvokeTime As New System.DateTime
            If Not SelectedSchedule Is Nothing Then
                lastInvokeTime = SelectedSchedule.LastInvokeTime
                Scheduler.RemoveSchedule(SelectedSchedule.Name)
                SelectedSchedule = Nothing
            End If
            Select Case CType(cmbType.SelectedIndex, ScheduleType)
                Case ScheduleType.RunOnce
                    sc = New OneTimeSchedule(txtName.Text, dtStartTime.Value)
                Case ScheduleType.Interval
                    If dtBeginValidTime.Checked Then
                        ' The interval is the picker's time of day in whole seconds; for example,
                        ' 01:30:00 gives 5400. The daily window is passed only when the begin
                        ' picker is checked.
                        sc = New IntervalSchedule(txtName.Text, dtStartTime.Value, CInt(dtInterval.Value.TimeOfDay.TotalSeconds), dtBeginValidTime.Value.TimeOfDay, dtEndValidTime.Value.TimeOfDay)
                    Else
                        sc = New IntervalSchedule(txtName.Text, dtStartTime.Value, CInt(dtInterval.Value.TimeOfDay.TotalSeconds))
                    End If
                Case ScheduleType.Daily
                    sc = New DailySchedule(txtName.Text, dtStartTime.Value)
                Case ScheduleType.Weekly
                    sc = New WeeklySchedule(txtName.Text, dtStartTime.Value)
                Case ScheduleType.Monthly
                    sc = New MonthlySchedule(txtName.Text, dtStartTime.Value)
            End Select
            ' Action and PostAction are stored as combo indexes, and the run events are wired to
            ' the ActionRun of the entry at that same index.
            sc.Action = cmbAction.SelectedIndex
            sc.ActionParameters = m_action_parameters
            sc.PostAction = cmbPostAction.SelectedIndex
            sc.PostActionParameters = m_postaction_parameters
            AddHandler sc.OnRunAction, AddressOf Scheduler.Actions(sc.Action).ActionRun
            AddHandler sc.OnRunPostAction, AddressOf Scheduler.PostActions(sc.PostAction).ActionRun
            ' The checked days are copied for every schedule type, not only for Daily and
            ' Interval.
            SetScheduleWeekDays(sc)
            sc.LastInvokeTime = lastInvokeTime
            Scheduler.AddSchedule(sc, True)
            ShowPanel(panelTasks)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the selected schedule into the editor and remembers it in SelectedSchedule so that
    ''' btnUpdate replaces it.
    ''' </summary>
    Private Sub OnScheduleDblClk(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTasks.DoubleClick, ShowToolStripMenuItem.Click
        If lstTasks.SelectedItems.Count < 1 Then
            SelectedSchedule = Nothing
            MessageBox.Show("Schedule not found !")
            Return
        End If
        Dim sc As Schedule = Scheduler.GetSchedule(lstTasks.SelectedItems(0).Text)
        Dim baseDate As New Date(2000, 1, 1)
        txtName.Text = sc.Name
        dtStartTime.Value = sc.StartTime
        ' This reverses the seconds conversion in OnUpdateSchedule. The base date is arbitrary and
        ' only the time of day is read, so 5400 seconds shows as 01:30:00.
        dtInterval.Value = baseDate.AddTicks(New TimeSpan(0, 0, sc.Interval).Ticks)
        dtBeginValidTime.Checked = True
        dtBeginValidTime.Value = sc.BeginValidTime
        dtEndValidTime.Value = sc.EndValidTime
        ' Setting these indexes can fire the SelectedIndexChanged handlers, and the action
        ' handlers load the default parameters. The schedule's own arrays must therefore be
        ' assigned after the combos, not before.
        cmbType.SelectedIndex = sc.Type
        cmbAction.SelectedIndex = sc.Action
        cmbPostAction.SelectedIndex = sc.PostAction
        m_action_parameters = sc.ActionParameters
        m_postaction_parameters = sc.PostActionParameters
        GetScheduleWeekDays(sc)
        SelectedSchedule = sc
        ShowPanel(panelTask)
    End Sub

    Protected m_action_parameters() As ActionParameter
    Protected m_postaction_parameters() As ActionParameter

    ''' <summary>
    ''' Index n is the DayOfWeek value, the same order used by the checklist.
    ''' </summary>
    Private Sub SetScheduleWeekDays(ByRef sc As Schedule)
        For n As Integer = 0 To 6
            sc.WeekDays(n) = chklstSelectedDays.GetItemChecked(n)
        Next
    End Sub

    Private Sub GetScheduleWeekDays(ByVal sc As Schedule)
        For n As Integer = 0 To 6
            chklstSelectedDays.SetItemChecked(n, sc.WeekDays(n))
        Next
    End Sub

    ''' <summary>
    ''' Opens the parameter editor on the current action's array. The action's text is used as the
    ''' category shown in the grid.
    ''' </summary>
    Private Sub btnParameters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnParameters.Click
        LoadSettings(m_action_parameters, Scheduler.Actions(cmbAction.SelectedIndex).ActionText + " settings")
    End Sub

    Private Sub btnPostActionParameter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPostActionParameter.Click
        LoadSettings(m_postaction_parameters, Scheduler.PostActions(cmbPostAction.SelectedIndex).ActionText + " settings")
    End Sub

    ''' <summary>
    ''' Adds one grid item per parameter, in array order. On OK, values are copied back by position,
    ''' so item n must match actions(n). Because arrays are reference types, this writes into the
    ''' caller's field array. On cancel nothing changes, and an empty array gives UBound -1, so
    ''' nothing is copied.
    ''' </summary>
    Private Sub LoadSettings(ByVal actions() As ActionParameter, ByVal category As String)
        Dim cfm As New ActionParameterUI
        With cfm.Properties
            .Item.Clear()
            For Each ap As ActionParameter In actions
                .Item.Add(ap.Name, ap.Value, False, category, "", True)
                Select Case ap.Type
                    Case ActionParameterType.PasswordActionParameter
                        .Item(.Item.Count - 1).IsPassword = True
                    Case ActionParameterType.MultiLineActionParameter
                        .Item(.Item.Count - 1).CustomEditor = New System.ComponentModel.Design.MultilineStringEditor
                    Case ActionParameterType.BrowseForFolderActionParameter
                        .Item(.Item.Count - 1).UseFolderBrowser = True
                    Case ActionParameterType.BrowseForFileActionParameter
                        .Item(.Item.Count - 1).UseFileNameBrowser = True
                End Select
            Next
            .Refresh()
            If cfm.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then
                For n As Integer = 0 To UBound(actions)
                    actions(n).Value = .Item(n).Value
                Next
            End If
        End With
    End Sub
    ''' <summary>
    ''' Selecting another action replaces any edited parameters with that action's own array. The
    ''' value -1 occurs when the combo has no selection and is ignored.
    ''' </summary>
    Private Sub cmbAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAction.SelectedIndexChanged
        If cmbAction.SelectedIndex = -1 Then Return
        m_action_parameters = Scheduler.Actions(cmbAction.SelectedIndex).ActionParameters
    End Sub

    ''' <summary>
    ''' The task starts on a new thread, but ExecuteTask calls Invoke, so the action itself runs on
    ''' the UI thread while that worker thread waits.
    ''' </summary>
    Private Sub OnExecuteTask(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExecuteTaskToolStripMenuItem.Click
        Dim sc As Schedule = Nothing
        If lstTasks.SelectedItems.Count > 0 Then sc = Scheduler.GetSchedule(lstTasks.SelectedItems(0).Text)
        If sc Is Nothing Then
            MessageBox.Show("No schedule is selected...", "Warning!", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Dim th As New Thread(AddressOf ExecuteTask)
        th.Start(sc)
    End Sub

    Private Delegate Sub ExecuteTaskDelegate(ByVal s As Schedule)
    Private Sub ExecuteTask(ByVal obj As Object)
        Dim sc As Schedule = TryCast(obj, Schedule)
        If Not sc Is Nothing Then
            If InvokeRequired Then
                Dim d As New ExecuteTaskDelegate(AddressOf ExecuteTaskHandler)
                Me.Invoke(d, New Object() {sc})
            Else
                ExecuteTaskHandler(sc)
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a manual run, the next run time is recalculated and the row is updated through the
    ''' same EventInvoked path that scheduler events use. The cursor is restored on both the success
    ''' and the failure path.
    ''' </summary>
    Private Sub ExecuteTaskHandler(ByVal s As Schedule)
        Try
            Me.Cursor = Cursors.WaitCursor
            s.RunAction()
            s.CalculateNextInvokeTime(True)
            OnSchedulerEvent(SchedulerEventType.EventInvoked, s.Name)
            Me.Cursor = Cursors.Arrow
        Catch ex As Exception
            Me.Cursor = Cursors.Arrow
            MsgBox(ex.Message + vbCrLf + ex.StackTrace)
        End Try
    End Sub

    ''' <summary>
    ''' A left press on this surface, and on the other surfaces handled the same way below, lets the
    ''' user drag the whole window.
    ''' </summary>
    Private Sub panelTasks_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelTasks.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Private Sub panelTask_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles panelTask.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Private Sub TableLayoutPanel_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TableLayoutPanel.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Private Sub lblTitleListPane_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitleListPane.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    Private Sub lblTitleDetailsPane_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitleDetailsPane.MouseDown
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            ReleaseCapture()
            SendMessage(Me.Handle, WM_NCLBUTTONDOWN, HTCAPTION, 0)
        End If
    End Sub

    ''' <summary>
    ''' The parameters button is disabled when the chosen post-action has no parameter array. A
    ''' selection of -1 leaves both the field and the button as they were.
    ''' </summary>
    Private Sub cmbPostAction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPostAction.SelectedIndexChanged
        If cmbPostAction.SelectedIndex <> -1 Then
            m_postaction_parameters = Scheduler.PostActions(cmbPostAction.SelectedIndex).ActionParameters
            If m_postaction_parameters Is Nothing Then
                btnPostActionParameter.Enabled = False
            Else
                btnPostActionParameter.Enabled = True
            End If
        End If
    End Sub
End Class
