using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using EventScheduler;
using Xunit;

/// <summary>
/// The configuration program: its start, then its screen driven through the screen's own handlers
/// on the screen's thread, as a user's clicks call them.
/// </summary>
[Collection("Scheduler")]
public class SchedulerConfigTests : IDisposable
{
    static readonly string Folder = Path.GetDirectoryName(typeof(Program).Assembly.Location);
    static readonly string Schedules = Path.Combine(Folder, "Schedules.xml");
    Thread ui;

    public void Dispose()
    {
        var screen = Application.OpenForms.OfType<SchedulerUI>().FirstOrDefault();
        if (screen != null) screen.Invoke(new Action(screen.Close));
        ui?.Join(5000);
        Scheduler.Clear();
        File.Delete(Schedules);
    }

    SchedulerUI Open(ThreadStart start)
    {
        ui = new Thread(start);
        ui.SetApartmentState(ApartmentState.STA);
        ui.Start();
        for (int i = 0; i < 200; i++, Thread.Sleep(50))
        {
            var screen = Application.OpenForms.OfType<SchedulerUI>().FirstOrDefault();
            if (screen != null && screen.Visible) return screen;
        }
        throw new TimeoutException("The scheduler's screen did not open.");
    }

    static object Member(object screen, string name) =>
        (object)screen.GetType().GetProperty(name, BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(screen)
        ?? screen.GetType().GetField(name, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(screen);

    /// <summary>Calls one of the screen's handlers on its thread.</summary>
    static void Click(SchedulerUI screen, string handler, Action before = null) =>
        screen.Invoke(new Action(() =>
        {
            before?.Invoke();
            screen.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(screen, new object[] { null, EventArgs.Empty });
        }));

    static string[] Rows(SchedulerUI screen) => (string[])screen.Invoke(new Func<string[]>(() =>
        ((ListView)Member(screen, "lstTasks")).Items.Cast<ListViewItem>()
            .Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text))).ToArray()));

    static string Row(SchedulerUI screen, string name) => Rows(screen).FirstOrDefault(r => r.StartsWith(name + "|"));

    static void Select(SchedulerUI screen, string name) => screen.Invoke(new Action(() =>
        ((ListView)Member(screen, "lstTasks")).Items.Cast<ListViewItem>().First(i => i.Text == name).Selected = true));

    [Fact]
    public void Start_OpensTheScreenOnTheSchedulesFileBesideItWithThePlugins()
    {
        Scheduler.Filename = Schedules;
        Scheduler.AddSchedule(new WeeklySchedule("saved", DateTime.Now.AddDays(2)), false);
        Scheduler.SaveXml();
        Scheduler.Clear();
        Scheduler.Filename = null;

        var screen = Open(Program.Main);
        Assert.Equal(Schedules, Scheduler.Filename);
        Assert.Equal(SchedulerWorkingMode.Configuration, Scheduler.WorkingMode);
        Assert.Contains(Scheduler.Actions, a => a.ActionText == "SQL Command");
        Assert.Equal("None", Scheduler.PostActions[0].ActionText);
        Assert.StartsWith("saved|Weekly||", Assert.Single(Rows(screen)));

        Click(screen, "OnSettingsFormClose");
        Assert.True(ui.Join(5000));
        Assert.Contains("<Name>saved</Name>", File.ReadAllText(Schedules));
    }

    [Fact]
    public void Screen_AddsEditsExecutesAndDeletesATask()
    {
        Scheduler.Filename = Schedules;
        var screen = Open(SchedulerUI.ShowSchedules);
        var combo = new Func<string, ComboBox>(n => (ComboBox)Member(screen, n));

        Click(screen, "InsertToolStripMenuItem_Click");
        Click(screen, "OnUpdateSchedule", () =>
        {
            ((TextBox)Member(screen, "txtName")).Text = "sql";
            combo("cmbType").SelectedIndex = (int)ScheduleType.Daily;
            combo("cmbAction").SelectedIndex = Array.FindIndex(Scheduler.Actions, a => a.ActionText == "SQL Command");
            var parameters = (ActionParameter[])Member(screen, "m_action_parameters");
            parameters[0].Value = "System.Data.Odbc";
            parameters[1].Value = SQLAgentTests.OdbcConnection;
            parameters[2].Value = "SELECT 1";
        });
        Assert.StartsWith("sql|Daily||", Row(screen, "sql"));

        Select(screen, "sql");
        Click(screen, "OnExecuteTask");
        for (int i = 0; i < 100 && Row(screen, "sql").Split('|')[2] == ""; i++) Thread.Sleep(50);
        Assert.StartsWith("sql|Daily|" + DateTime.Now.ToString("dd/MM/yy"), Row(screen, "sql"));
        Assert.IsType<System.Data.DataTable>(Scheduler.GetSchedule("sql").ActionResult);

        Click(screen, "OnScheduleDblClk");
        Assert.Equal("sql", ((TextBox)Member(screen, "txtName")).Text);
        Click(screen, "OnUpdateSchedule", () => ((TextBox)Member(screen, "txtName")).Text = "renamed");
        Assert.Null(Row(screen, "sql"));
        Assert.StartsWith("renamed|Daily|" + DateTime.Now.ToString("dd/MM/yy"), Row(screen, "renamed"));
        Assert.Equal("SELECT 1", Scheduler.GetSchedule("renamed").ActionParameters[2].Value);

        Select(screen, "renamed");
        Click(screen, "OnDeleteSchedule");
        Assert.Null(Row(screen, "renamed"));
        Assert.Null(Scheduler.GetSchedule("renamed"));
    }
}
