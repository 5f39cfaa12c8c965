''' <summary>
''' Lets the user choose a date range, either from preset radio buttons (none, today, yesterday,
''' current or last week, current or last month) or freely with two date pickers, and keeps
''' m_startDate and m_endDate as the stored range. A radio change goes through
''' DateSelectionModeChanged to UpdateDateValue, which computes a range and passes it to SetRange. A
''' picker close-up goes through the StartDate or EndDate setter. Both paths copy the stored values
''' back into the pickers with ApplyDateValues and raise DateRangeChanged, which stays silent until
''' the constructor finishes. MinDate and MaxDate are read from and written to the pickers, and
''' changing either one tries to pull the stored range inside the new bound.
''' </summary>
Public Class DateFilterSetup
    Inherits System.Windows.Forms.UserControl

    Private m_dateSelectionMode As EDateSelectionMode = EDateSelectionMode.Today
    Private m_endDate As DateTime = DateTime.Now
    Private m_startDate As DateTime = DateTime.Now.AddDays(-1)
    Private m_foreColor As Color = Color.Black

    Public Event DateRangeChanged As DateRangeChangedDelegate

    ''' <summary>
    ''' Stays True until the end of New, so the setup calls there change the range without raising
    ''' DateRangeChanged.
    ''' </summary>
    Private m_loading As Boolean = True

    Protected Overridable Sub RaiseDateRangeChangedEvent()
        If m_loading = False Then
            RaiseEvent DateRangeChanged(Me, New DateRangeChangedEventArgs(m_startDate, m_endDate))
        End If
    End Sub

    Public Property StartDate() As DateTime
        Get
            Return m_startDate
        End Get
        Set(ByVal Value As DateTime)
            If m_startDate <> Value Then
                ' The start must be strictly before the stored end. An equal or later value is
                ' rejected: the pickers are reset and the exclamation sound plays.
                If Value < m_endDate Then
                    m_startDate = Value
                    RaiseDateRangeChangedEvent()
                Else
                    ' Puts the stored dates back into the pickers, so dtpFrom does not keep
                    ' showing the rejected value.
                    ApplyDateValues()
                    System.Media.SystemSounds.Exclamation.Play()
                End If
            End If
        End Set
    End Property

    Public Property EndDate() As DateTime
        Get
            Return m_endDate
        End Get
        Set(ByVal Value As DateTime)
            If m_endDate <> Value Then
                ' The end must be strictly after the stored start. Equal dates are refused here,
                ' although SetRange accepts them.
                If Value > m_startDate Then
                    m_endDate = Value
                    RaiseDateRangeChangedEvent()
                Else
                    ApplyDateValues()
                    System.Media.SystemSounds.Exclamation.Play()
                End If
            End If
        End Set
    End Property

    Private Sub ApplyDateValues()
        dtpFrom.Value = m_startDate
        dtpTo.Value = m_endDate
    End Sub

    Public Property DateSelectionMode() As EDateSelectionMode
        Get
            Return m_dateSelectionMode
        End Get
        Set(ByVal Value As EDateSelectionMode)
            If m_dateSelectionMode <> Value Then
                m_dateSelectionMode = Value
                ' Checking the matching radio button fires DateSelectionModeChanged, which
                ' recomputes the range for the new mode.
                UpdateView()
            End If
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' InitializeComponent must run first because the pickers and radio buttons do not exist
        ' before it.
        ApplyDateValues()
        UpdateView()
        ' Cleared only after the initial view is applied, so later changes do raise events.
        m_loading = False
    End Sub

    Private Sub SetFreeSelectionContolsEnabling(ByVal enabled As Boolean)
        lblFrom.Enabled = enabled
        lblTo.Enabled = enabled
        dtpFrom.Enabled = enabled
        dtpTo.Enabled = enabled
    End Sub

    Private Sub UpdateView()
        Select Case m_dateSelectionMode
            Case EDateSelectionMode.None
                rbNone.Checked = True
            Case EDateSelectionMode.Today
                rbToday.Checked = True
            Case EDateSelectionMode.Yesterday
                rbYesterday.Checked = True
            Case EDateSelectionMode.CurrentWeek
                rbCurrentWeek.Checked = True
            Case EDateSelectionMode.LastWeek
                rbLastWeek.Checked = True
            Case EDateSelectionMode.CurrentMonth
                rbCurrentMonth.Checked = True
            Case EDateSelectionMode.LastMonth
                rbLastMonth.Checked = True
            Case Else
                ' Covers Free and any other enum value.
                rbFreeSelection.Checked = True
        End Select
    End Sub

    Private Sub DateSelectionModeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbToday.CheckedChanged, rbYesterday.CheckedChanged, rbNone.CheckedChanged, rbLastMonth.CheckedChanged, rbFreeSelection.CheckedChanged, rbLastWeek.CheckedChanged, rbCurrentWeek.CheckedChanged, rbCurrentMonth.CheckedChanged
        ' CheckedChanged fires both on the button being unchecked and on the one being checked.
        ' Acting only for the checked sender makes each switch run once.
        If CType(sender, RadioButton).Checked Then
            If rbNone.Checked Then
                m_dateSelectionMode = EDateSelectionMode.None
            ElseIf rbToday.Checked Then
                m_dateSelectionMode = EDateSelectionMode.Today
            ElseIf rbYesterday.Checked Then
                m_dateSelectionMode = EDateSelectionMode.Yesterday
            ElseIf rbCurrentWeek.Checked Then
                m_dateSelectionMode = EDateSelectionMode.CurrentWeek
            ElseIf rbLastWeek.Checked Then
                m_dateSelectionMode = EDateSelectionMode.LastWeek
            ElseIf rbCurrentMonth.Checked Then
                m_dateSelectionMode = EDateSelectionMode.CurrentMonth
            ElseIf rbLastMonth.Checked Then
                m_dateSelectionMode = EDateSelectionMode.LastMonth
            ElseIf rbFreeSelection.Checked Then
                m_dateSelectionMode = EDateSelectionMode.Free
            End If
            UpdateDateValue()
            ' The pickers and their labels are editable only in free-selection mode.
            SetFreeSelectionContolsEnabling(rbFreeSelection.Checked)
        End If
    End Sub

    Public Overrides Property ForeColor() As Color
        Get
            Return m_foreColor
        End Get
        Set(ByVal Value As Color)
            If Value <> m_foreColor Then
                m_foreColor = Value
                Dim c As Control
                For Each c In Controls
                    c.ForeColor = m_foreColor
                Next c
                ' Group children get a second pass, and only the exact TextBox type keeps its own
                ' color.
                For Each c In grpDateFilter.Controls
                    'let textboxes use default color
                    If c.GetType IsNot GetType(TextBox) Then
                        c.ForeColor = m_foreColor
                    End If
                Next c
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each preset range ends on a midnight after its last day. Free keeps the current values, so
    ''' SetRange sees no change and does nothing.
    ''' </summary>
    Private Sub UpdateDateValue()
        Dim sd As DateTime = m_startDate
        Dim ed As DateTime = m_endDate
        Select Case m_dateSelectionMode
            Case EDateSelectionMode.None
                ' None spans the whole range the pickers allow.
                sd = MinDate
                ed = MaxDate
            Case EDateSelectionMode.Today
                sd = Date.Today
                ed = Date.Today.AddDays(1)
            Case EDateSelectionMode.Yesterday
                sd = Date.Today.AddDays(-1)
                ed = Date.Today
            Case EDateSelectionMode.CurrentWeek
                ' DayOfWeek counts Sunday as 0. For Wednesday the 17th, the start is Sunday the
                ' 14th and the end is the 24th.
                sd = Date.Today.AddDays(-Date.Today.DayOfWeek)
                ed = Date.Today.AddDays(7)
            Case EDateSelectionMode.LastWeek
                ' For Wednesday the 17th, this gives Sunday the 7th up to Sunday the 14th.
                sd = Date.Today.AddDays(-Date.Today.DayOfWeek - 7)
                ed = Date.Today.AddDays(-Date.Today.DayOfWeek)
            Case EDateSelectionMode.CurrentMonth
                sd = Date.Today.AddDays(-Date.Today.Day + 1)
                ed = Date.Today.AddDays(1)
            Case EDateSelectionMode.LastMonth
                ' For 17 March, the first of the month is 1 March, so the start is 1 February and
                ' the end is 1 March.
                sd = Date.Today.AddDays(-Date.Today.Day + 1).AddMonths(-1)
                ed = sd.AddMonths(1)
            Case EDateSelectionMode.Free
        End Select
        SetRange(sd, ed)
    End Sub

    Public Property MinDate() As DateTime
        Get
            Return dtpFrom.MinDate
        End Get
        Set(ByVal Value As DateTime)
            ' The new minimum must be below MaxDate. The stored dates are raised to it: with a
            ' range of the 1st to the 3rd and a new minimum of the 5th, both become the 5th.
            If Value <> MinDate AndAlso Value < MaxDate Then
                dtpFrom.MinDate = Value
                dtpTo.MinDate = Value
                SetRange(GetMaxDate(m_startDate, MinDate), GetMaxDate(m_endDate, MinDate))
            End If
        End Set
    End Property

    Public Property MaxDate() As DateTime
        Get
            Return dtpFrom.MaxDate
        End Get
        Set(ByVal Value As DateTime)
            ' The new maximum must be above MinDate. The stored dates are lowered to it the same
            ' way.
            If Value <> MaxDate AndAlso Value > MinDate Then
                dtpFrom.MaxDate = Value
                dtpTo.MaxDate = Value
                SetRange(GetMinDate(m_startDate, MaxDate), GetMinDate(m_endDate, MaxDate))
            End If
        End Set
    End Property

    Private Function GetMinDate(ByVal dt1 As DateTime, ByVal dt2 As DateTime) As DateTime
        ' IIf returns Object, which is converted back to DateTime on return.
        Return IIf(dt1 < dt2, dt1, dt2)
    End Function

    Private Function GetMaxDate(ByVal dt1 As DateTime, ByVal dt2 As DateTime) As DateTime
        Return IIf(dt1 > dt2, dt1, dt2)
    End Function

    Private Sub SetRange(ByVal startDate As DateTime, ByVal endDate As DateTime)
        ' An unchanged pair is a no-op, so no repeated event is raised.
        If startDate <> m_startDate OrElse endDate <> m_endDate Then
            ' A pair that is out of order or outside the picker bounds is dropped silently, with
            ' no reset or sound, unlike the property setters.
            If startDate <= endDate AndAlso startDate >= MinDate AndAlso endDate <= MaxDate Then
                m_startDate = startDate
                m_endDate = endDate
                ApplyDateValues()
                RaiseDateRangeChangedEvent()
            End If
        End If
    End Sub

    Private Sub dtpFrom_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpFrom.CloseUp
        ' Runs when the calendar drop-down closes, routing the picked value through the StartDate
        ' checks.
        StartDate = dtpFrom.Value
    End Sub

    Private Sub dtpTo_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpTo.CloseUp
        EndDate = dtpTo.Value
    End Sub
End Class
