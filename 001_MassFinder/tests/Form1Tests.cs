/*
 * Checks Form1 end to end through Driver, which opens the window, clicks its controls and answers
 * its dialogs, then reads back both the grids and the tables of the program's database. Most tests
 * start from one of three stages: Start imports baza.csv, Loaded also loads ref.csv as the
 * database and list.csv as the search list, and Searched also runs the list search. Each stage
 * begins with a new form and a new import, but all tests share the database file, log.txt and the
 * current directory, so the assembly turns test parallelization off.
 */
using System.IO;
using System.Linq;
using System.Windows.Forms;
using MassFinder;
using Xunit;
using static Driver;

public class Form1Tests
{
    [Fact]
    public void StartImportsBazaCsvIntoMasses()
    {
        using (Form1 form = Start())
        {
            Assert.Contains("DB import completed - 11 lines read from file baza.csv", Get<RichTextBox>(form, "reporttext").Text);
            // the header line is skipped and the last row is stored once
            Assert.Equal(10, Query("SELECT mass FROM masses").Rows.Count);
            Assert.Single(Query("SELECT mass FROM masses WHERE mass = 876.621").Rows);
        }
    }

    [Fact]
    public void LoadDatabaseReplacesMassesAndSkipsTheHeader()
    {
        using (Form1 form = Loaded())
        {
            // Loading ref.csv replaces the rows imported from baza.csv: only its five masses
            // remain, without the "mass;C1;C2;C3" header line.
            Assert.Equal(new[] { "800.1", "800.1816", "801.1", "801.101", "900" }, Column(Query("SELECT mass FROM masses ORDER BY mass")));
            // Column turns a null into an empty string, so the first entry stands for the C3
            // fields left empty in ref.csv, whether they are stored as null or as empty text.
            Assert.Equal(new[] { "", "Fuc" }, Column(Query("SELECT DISTINCT C3 FROM masses ORDER BY C3")));
        }
    }

    [Fact]
    public void LoadSearchListFillsBothListsAndWantedCompare()
    {
        using (Form1 form = Loaded())
        {
            // The three list masses are stored in wanted as written, and before any search both
            // the list grid and the unmatched-list grid show all three.
            Assert.Equal(new[] { "800.6", "879", "900" }, Column(Query("SELECT mass FROM wanted")));
            Assert.Equal(3, Get<DataGridView>(form, "SearchGrid").RowCount);
            Assert.Equal(3, Get<DataGridView>(form, "nomassGridView2").RowCount);
            Assert.Equal("3", Get<TextBox>(form, "searchcount").Text);
            // 900 is 21 above 879
            Assert.Equal(new[] { "900" }, Column(Query("SELECT mass FROM wanted_compare")));
        }
    }

    [Fact]
    public void LoadReferenceListFillsTheSearchList()
    {
        using (Form1 form = Start())
        {
            // The reference-list menu entry loads a plain mass list into the same search grid and
            // wanted table, here without any ref.csv database loaded.
            Open(Csv("reference.csv", "mass", "1151.706", "1179.737"), Get<ToolStripMenuItem>(form, "openCSVToolStripMenuItem").PerformClick);
            Assert.Equal(2, Get<DataGridView>(form, "SearchGrid").RowCount);
            Assert.Equal(new[] { "1151.706", "1179.737" }, Column(Query("SELECT mass FROM wanted")));
        }
    }

    [Fact]
    public void SearchFindsHitsWithinToleranceInclusiveAndRecordsUnmatched()
    {
        using (Form1 form = Searched())
        {
            // The expected rows imply a window of 0.5 around each list mass that includes its
            // edges: 800.6 − 800.1 = 0.5 and 801.1 − 800.6 = 0.5 are kept, 800.1816 is 0.418 away,
            // 900 matches itself with 0, and 801.101 is left out at 0.501.
            Assert.Equal(new[] { "800.6|800.1|0.5", "800.6|800.1816|0.418", "800.6|801.1|0.5", "900|900|0" },
                Query("SELECT wantedmass, mass, diff FROM results ORDER BY mass").Rows.Cast<System.Data.DataRow>()
                    .Select(r => string.Join("|", r.ItemArray)).ToArray());
            // 800.6 is stored as given: single precision would hold 800.59997 and lose 801.1
            Assert.Equal(3, Query("SELECT mass FROM results WHERE wantedmass = 800.6").Rows.Count);
            Assert.Equal(4, Get<DataGridView>(form, "ResultGrid").RowCount);
            Assert.Equal("4", Get<TextBox>(form, "numBox").Text);
            // 879 has no database mass within 0.5, so it alone is stored in noresults and counted
            // as unmatched.
            Assert.Equal(new[] { "879" }, Column(Query("SELECT wantedmass FROM noresults")));
            Assert.Equal(1, Get<DataGridView>(form, "nomassGrid2").RowCount);
            Assert.Equal("Number of unmatched ions: 1", Get<Label>(form, "notfoundlabel").Text);
            Assert.Contains("Search by list completed, number of results: 4, masses NOT found 1", Get<RichTextBox>(form, "reporttext").Text);
        }
    }

    [Fact]
    public void SearchWithoutAListWarns()
    {
        using (Form1 form = Start())
        {
            // Right after Start no search list is loaded, so the search button only shows this
            // warning; Box returns the title and the text joined by " | ".
            Assert.Equal("Warning ! | No parameters. Please load parameter list.", Box(Get<Button>(form, "searchbutton").PerformClick));
        }
    }

    [Fact]
    public void UncheckedExclusionKeepsItsHitsOut()
    {
        using (Form1 form = Loaded())
        {
            CheckedListBox excludes = Get<CheckedListBox>(form, "excludelist");
            excludes.SetItemChecked(excludes.Items.IndexOf("Fuc"), false);
            Get<Button>(form, "searchbutton").PerformClick();
            // Unchecking Fuc drops 800.1816, the only ref.csv row with Fuc in C3, which leaves
            // 800.1, 801.1 and 900.
            Assert.Equal(new[] { "800.1", "801.1", "900" }, Column(Query("SELECT mass FROM results ORDER BY mass")));
            Assert.Equal(3, Get<DataGridView>(form, "ResultGrid").RowCount);
            // "Globo" is matched as Gb, as in the individual search
            excludes.SetItemChecked(excludes.Items.IndexOf("Globo"), false);
            Get<Button>(form, "searchbutton").PerformClick();
            // Unchecking Globo as well drops 801.1, whose C1 is Gb3.
            Assert.Equal(new[] { "800.1", "900" }, Column(Query("SELECT mass FROM results ORDER BY mass")));
        }
    }

    [Fact]
    public void UncheckedCeramideRemovesItsResults()
    {
        using (Form1 form = Loaded())
        {
            CheckedListBox ceramides = Get<CheckedListBox>(form, "ceramList");
            ceramides.SetItemChecked(ceramides.Items.IndexOf("/17:"), false);
            Get<Button>(form, "searchbutton").PerformClick();
            // "/17:" matches only d18:1/17:0, the C2 of 801.1, so that hit goes and three results
            // remain.
            Assert.Equal(new[] { "800.1", "800.1816", "900" }, Column(Query("SELECT mass FROM results ORDER BY mass")));
            Assert.Equal("3", Get<TextBox>(form, "numBox").Text);
        }
    }

    [Fact]
    public void FilterShowsTheSelectedMassHitsAndUncheckedShowsAll()
    {
        using (Form1 form = Searched())
        {
            DataGridView list = Get<DataGridView>(form, "SearchGrid");
            DataGridView results = Get<DataGridView>(form, "ResultGrid");
            CheckBox filter = Get<CheckBox>(form, "filtercheck");
            // OnClick is raised instead of setting Checked, so the box toggles and its click
            // handler runs as on a real click.
            Raise(filter, "OnClick", System.EventArgs.Empty);
            Assert.True(filter.Checked);
            // Row 2 of SearchGrid holds 900, so only its hit stays visible; row 0 holds 800.6 and
            // brings back its three hits.
            ClickCell(list, 2);
            Assert.Equal(new[] { "900" }, results.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[1].Value.ToString()).ToArray());
            ClickCell(list, 0);
            Assert.Equal(3, results.RowCount);
            Raise(filter, "OnClick", System.EventArgs.Empty);
            Assert.Equal(4, results.RowCount);
        }
    }

    [Fact]
    public void IndividualSearchFindsOneMassAndAnEmptyBoxDoesNothing()
    {
        using (Form1 form = Loaded())
        {
            // Tab 2 holds the individual search; 800.6 gives the same three hits as the list
            // search, with the differences in the grid's third column.
            Get<TabControl>(form, "masstab").SelectedIndex = 2;
            Get<TextBox>(form, "massBox1").Text = "800.6";
            Get<Button>(form, "button4").PerformClick();
            DataGridView grid = Get<DataGridView>(form, "firstGridView");
            Assert.Equal(new[] { "0.5", "0.418", "0.5" }, grid.Rows.Cast<DataGridViewRow>().Select(r => r.Cells[2].Value.ToString()).ToArray());
            Assert.Equal("3", Get<TextBox>(form, "individualnumbox").Text);

            RichTextBox log = Get<RichTextBox>(form, "reporttext");
            string before = log.Text;
            Get<TextBox>(form, "massBox1").Text = "";
            Get<Button>(form, "button4").PerformClick();
            // With the box empty, the button adds nothing to the log and leaves the three rows in
            // results as they were.
            Assert.Equal(before, log.Text);
            Assert.Equal(3, Query("SELECT mass FROM results").Rows.Count);
        }
    }

    [Fact]
    public void SaveOnEachTabWritesSemicolonSeparatedText()
    {
        using (Form1 form = Searched())
        {
            string results = Save("results.csv", Get<Button>(form, "button18").PerformClick);
            string[] lines = results.Split(new[] { System.Environment.NewLine }, System.StringSplitOptions.RemoveEmptyEntries);
            // The results file holds a header, compared without regard to case, then one line per
            // hit: five lines for four results.
            Assert.Equal("wantedmass;mass;diff;C1;C2;C3;C4;C5;C6;C7;C8;C9;C10", lines[0], ignoreCase: true);
            Assert.Equal(5, lines.Length);
            // Every value, empty ones included, is followed by a semicolon, so the 900 line ends
            // with eight more for C3 to C10, while the header has none after its last name.
            Assert.Contains("900;900;0;GM1;d18:1/18:0;;;;;;;;;", lines);

            TabControl tabs = Get<TabControl>(form, "masstab");
            tabs.SelectedIndex = 1;
            Assert.Equal("wantedmass" + System.Environment.NewLine + "879;" + System.Environment.NewLine,
                Save("unmatched.csv", Get<Button>(form, "button19").PerformClick));

            tabs.SelectedIndex = 2;
            Get<TextBox>(form, "massBox1").Text = "900";
            // On the individual tab the save writes the header and one line, the single hit for
            // 900.
            string window = Save("window.csv", Get<Button>(form, "button22").PerformClick);
            Assert.Equal(2, window.Split(new[] { System.Environment.NewLine }, System.StringSplitOptions.RemoveEmptyEntries).Length);
            Assert.Contains("900;900;0;GM1;", window);
        }
    }

    [Fact]
    public void ClearOnEachTabEmptiesItsGrid()
    {
        using (Form1 form = Searched())
        {
            Get<Button>(form, "button16").PerformClick();
            Assert.Equal(0, Get<DataGridView>(form, "ResultGrid").RowCount);

            TabControl tabs = Get<TabControl>(form, "masstab");
            tabs.SelectedIndex = 1;
            Get<Button>(form, "button11").PerformClick();
            Assert.Equal(0, Get<DataGridView>(form, "nomassGrid2").RowCount);

            tabs.SelectedIndex = 2;
            Get<Button>(form, "button4").PerformClick();
            Get<Button>(form, "button21").PerformClick();
            Assert.Equal(0, Get<DataGridView>(form, "firstGridView").RowCount);
        }
    }

    [Fact]
    public void ExitButtonEmptiesTheWorkingTablesAndMenuExitCloses()
    {
        // No using block here: button3 itself closes and disposes the form, and afterwards masses,
        // results, wanted and noresults are all empty.
        Form1 form = Searched();
        Get<Button>(form, "button3").PerformClick();
        Assert.True(form.IsDisposed);
        foreach (string table in new[] { "masses", "results", "wanted", "noresults" })
            Assert.Equal(0, Query("SELECT * FROM " + table).Rows.Count);

        form = Start();
        Get<ToolStripMenuItem>(form, "exitToolStripMenuItem").PerformClick();
        Assert.True(form.IsDisposed);
    }

    [Fact]
    public void ProgramInfoShowsAMessageBox()
    {
        using (Form1 form = Start())
        {
            Assert.Equal("Program info | GSL-Finder-MS, Northfield Lab, 2013", Box(Get<ToolStripMenuItem>(form, "programInfoToolStripMenuItem").PerformClick));
        }
    }

    [Fact]
    public void LogIsSavedToLogTxtAfterEachStep()
    {
        using (Form1 form = Searched())
        {
            // log.txt is read relative to the current directory, which Start sets to the
            // executable's folder.
            string log = File.ReadAllText("log.txt");
            Assert.Contains("lines read from file list.csv", log);
            Assert.Contains("Search by list completed", log);
        }
    }
}
