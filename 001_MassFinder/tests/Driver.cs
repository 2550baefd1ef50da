using System;
using System.Data;
using System.Data.SqlServerCe;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Threading;
using System.Windows.Forms;
using MassFinder;

[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]

/// <summary>
/// Drives Form1 as a user would: starts it as Program does, clicks its controls, and answers the
/// modal dialogs and message boxes it opens.
/// </summary>
static class Driver
{
    public static readonly string Folder = Path.Combine(Path.GetTempPath(), "massfinder-tests");

    /// <summary>Opens the main window and waits for the start import of baza.csv.</summary>
    public static Form1 Start()
    {
        Directory.SetCurrentDirectory(Path.GetDirectoryName(Application.ExecutablePath));
        Form1 form = new Form1();
        form.Show();
        WaitFor(() => Get<RichTextBox>(form, "reporttext").Text.Contains("DB import completed"));
        return form;
    }

    /// <summary>Started, with ref.csv loaded as the database and list.csv as the search list.</summary>
    public static Form1 Loaded()
    {
        Form1 form = Start();
        Open(Csv("ref.csv", "mass;C1;C2;C3", "800.1;GM3;d18:1/16:0;", "800.1816;GM3;d18:1/16:0;Fuc",
            "801.1;Gb3;d18:1/17:0;", "801.101;GM3;d18:1/18:0;", "900;GM1;d18:1/18:0;"),
            Get<ToolStripMenuItem>(form, "loadDatabaseToolStripMenuItem").PerformClick);
        Open(Csv("list.csv", "mass", "800.6", "879", "900"), Get<Button>(form, "button1").PerformClick);
        return form;
    }

    public static Form1 Searched()
    {
        Form1 form = Loaded();
        Get<Button>(form, "searchbutton").PerformClick();
        return form;
    }

    public static T Get<T>(Form1 form, string field)
    {
        return (T)typeof(Form1).GetField(field, BindingFlags.NonPublic | BindingFlags.Instance).GetValue(form);
    }

    public static void Raise(Control control, string onEvent, EventArgs args)
    {
        control.GetType().GetMethod(onEvent, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(control, new object[] { args });
    }

    /// <summary>A click on a cell of a grid: the cell is selected, then CellClick is raised.</summary>
    public static void ClickCell(DataGridView grid, int row)
    {
        grid.CurrentCell = grid.Rows[row].Cells[0];
        Raise(grid, "OnCellClick", new DataGridViewCellEventArgs(0, row));
    }

    public static string Csv(string name, params string[] lines)
    {
        Directory.CreateDirectory(Folder);
        string path = Path.Combine(Folder, name);
        File.WriteAllLines(path, lines);
        return path;
    }

    /// <summary>Runs click, answering the file dialog it opens with path.</summary>
    public static void Open(string path, Action click)
    {
        Answer(dialog =>
        {
            Control[] all = Controls(dialog).ToArray();
            Control label = all.First(c => c is Label && c.Text == "File name:");
            all.First(c => c.GetType() == typeof(ComboBox) && Math.Abs(c.Top - label.Top) < 15).Text = path;
            ((IButtonControl)dialog.AcceptButton).PerformClick();
        });
        click();
    }

    /// <summary>Runs click, which saves through a file dialog, and returns what it wrote.</summary>
    public static string Save(string name, Action click)
    {
        string path = Path.Combine(Folder, name);
        File.Delete(path);
        Open(path, click);
        return File.ReadAllText(path);
    }

    /// <summary>Runs click and closes the message box it shows; returns its title and message.</summary>
    public static string Box(Action click)
    {
        string shown = null;
        Answer(box =>
        {
            shown = box.Text + " | " + box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
            box.Close();
        });
        click();
        return shown;
    }

    static void Answer(Action<Form> act)
    {
        System.Windows.Forms.Timer timer = new System.Windows.Forms.Timer();
        timer.Interval = 200;
        timer.Tick += (sender, e) =>
        {
            Form dialog = Application.OpenForms.Cast<Form>().FirstOrDefault(f => !(f is Form1));
            if (dialog == null) return;
            timer.Dispose();
            act(dialog);
        };
        timer.Start();
    }

    static System.Collections.Generic.IEnumerable<Control> Controls(Control parent)
    {
        foreach (Control child in parent.Controls)
        {
            yield return child;
            foreach (Control inner in Controls(child)) yield return inner;
        }
    }

    static void WaitFor(Func<bool> done)
    {
        DateTime until = DateTime.Now.AddSeconds(10);
        while (!done() && DateTime.Now < until)
        {
            Application.DoEvents();
            Thread.Sleep(20);
        }
    }

    /// <summary>Reads the program's database.</summary>
    public static DataTable Query(string select)
    {
        SqlCeConnection connection = new SqlCeConnection("Data Source = mass_baza.sdf");
        connection.Open();
        DataTable table = new DataTable();
        new SqlCeDataAdapter(select, connection).Fill(table);
        connection.Close();
        return table;
    }

    public static string[] Column(DataTable table, int column = 0)
    {
        return table.Rows.Cast<DataRow>().Select(r => Convert.ToString(r[column])).ToArray();
    }
}
