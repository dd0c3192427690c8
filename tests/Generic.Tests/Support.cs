using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using MySqlConnector;
using Service_Order_DRATAVIO;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

/// <summary>Rows straight from MariaDB, beside the program, to set up and check the tests.</summary>
public static class Db
{
    public static readonly string ConnectionString =
        "Server=127.0.0.1;Port=" + (Environment.GetEnvironmentVariable("MARIADB_PORT") ?? "13306") +
        ";User ID=app;Password=app;Database=servicecards";

    public static DataTable Rows(string sql, params object[] args)
    {
        using (var c = new MySqlConnection(ConnectionString))
        {
            c.Open();
            using (var cmd = new MySqlCommand(sql, c))
            {
                for (int i = 0; i < args.Length; i++) cmd.Parameters.AddWithValue("@p" + i, args[i]);
                var t = new DataTable();
                t.Load(cmd.ExecuteReader());
                return t;
            }
        }
    }

    public static void Exec(string sql, params object[] args) => Rows(sql, args);

    public static object Scalar(string sql, params object[] args)
    {
        var t = Rows(sql, args);
        return t.Rows.Count == 0 ? null : t.Rows[0][0];
    }
}

/// <summary>
/// Answers the message boxes and dialogs that a handler opens, from a timer that ticks inside
/// their modal loop, and keeps the text of each message box.
/// </summary>
public sealed class Dialogs : IDisposable
{
    public readonly List<string> Messages = new List<string>();
    public readonly List<Form> Opened = new List<Form>();
    /// <summary>The button a message box is answered with, where it has one ("Yes", "No", "OK").</summary>
    public string Answer = "Yes";
    /// <summary>What is done with any other modal form; closing it is the default.</summary>
    public Action<Form> OnForm = f => f.Close();
    private readonly Timer timer = new Timer { Interval = 50 };

    public Dialogs()
    {
        timer.Tick += Tick;
        timer.Start();
    }

    private void Tick(object sender, EventArgs e)
    {
        foreach (var f in Application.OpenForms.Cast<Form>().Where(x => x.Modal).ToList())
        {
            if (Opened.Contains(f)) continue;
            Opened.Add(f);
            if (f.GetType().Name == "MessageBoxForm")
            {
                Messages.Add((string)f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(f));
                var buttons = f.Controls.OfType<Button>().ToList();
                (buttons.FirstOrDefault(b => b.Text == Answer) ?? buttons.First()).PerformClick();
            }
            else OnForm(f);
        }
    }

    public string Last => Messages.LastOrDefault();

    public void Dispose()
    {
        timer.Stop();
        timer.Dispose();
    }
}

/// <summary>Opens the program's screens the way its start does.</summary>
public static class Screens
{
    /// <summary>Clicks the main window's button for a screen and returns the form it opened.</summary>
    public static T Open<T>(string caption) where T : Form
    {
        Start.ReadSettings();
        var port = Environment.GetEnvironmentVariable("TDS_PORT");
        if (port != null) Service_Order_DRATAVIO.commonUser.Common.conn = Service_Order_DRATAVIO.commonUser.Common.conn.Replace(",14330;", "," + port + ";");
        var main = new frm_main();
        main.Show();
        main.Controls[0].Controls.OfType<Button>().First(b => b.Text == caption).PerformClick();
        return Application.OpenForms.OfType<T>().Single();
    }

    /// <summary>Calls a handler of the form that no button click reaches (Leave, KeyPress, ...).</summary>
    public static void Raise(object target, string handler, EventArgs e = null) =>
        target.GetType().GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Public | BindingFlags.Instance)
            .Invoke(target, new object[] { target, e ?? EventArgs.Empty });

    /// <summary>Closes every screen, so that the next test starts from the main window again.</summary>
    public static void CloseAll()
    {
        using (new Dialogs()) // closing validates a control, which may ask and open a dialog
            foreach (var f in Application.OpenForms.Cast<Form>().ToList()) f.Close();
    }
}
