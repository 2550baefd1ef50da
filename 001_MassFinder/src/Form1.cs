using System;
using System.Data;
using System.IO;
using System.Data.SqlClient;
using System.Drawing;
using System.Media;
using System.Text;
using System.Windows.Forms;
using System.Data.SqlServerCe;
using System.Collections.Generic;

namespace MassFinder
{
    public partial class Form1 : Form
    {
        /// <summary>
        /// While true, every ImportCSV call also rebuilds wanted_compare from wanted.
        /// button1_Click_1 sets it and Form1_Load clears it; nothing in this class sets it back to
        /// false after a search list has been loaded, so later imports, including a database
        /// reload, rebuild wanted_compare too.
        /// </summary>
        bool IsReference = false;
        public Form1()
        {
            // Besides building the controls, InitializeComponent enables the timer with a 1000 ms
            // interval, so the startup import of baza.csv in timer_Tick is scheduled from this
            // call.
            InitializeComponent();
        }

        // DATABASE FUNCTIONS

        public void CleanUp()
        {
            // Empties masses, second_masses, results, wanted, noresults, second_results and
            // second_noresults. The tables themselves stay. excludes and wanted_compare are not
            // touched.
            // connection to database
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");           
            // The data source is a relative path, and CleanUp does not set the current directory
            // itself; it relies on the current directory being the executable's folder, which the
            // import, search and save methods set before they open the database.
            cnn.Open();

            // One command object is reused for all the deletes; each DELETE runs before
            // CommandText is changed, so the order of the statements does not matter to the
            // result.
            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            cmd.CommandText = "DELETE FROM masses";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM second_masses";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM results";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM wanted";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM noresults";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM second_results";
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM second_noresults";
            cmd.ExecuteNonQuery();

            cnn.Close();
        }
        
        /// <summary>
        /// Exports to a semicolon-separated file the rows of savetable whose experimental mass (the
        /// mass column) lies within the mass and tolerance typed on the Individual search tab at
        /// the moment of saving. The Save button on that tab calls it with "results", so a
        /// maintainer who changes massBox1 after searching will export a different window than the
        /// one searched.
        /// </summary>
        public void SaveQuery(string savetable)
        {
            // Moves the current directory to the executable's folder so that the relative database
            // path and the default output name results.csv both resolve there.
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName);

            double individualMass = System.Convert.ToDouble(massBox1.Text);
            double individualTolerance = System.Convert.ToDouble(tolBox2.Text);
            double plusLimit, minusLimit;
            {
                // The window is symmetric and BETWEEN includes both ends: mass 1400 with tolerance
                // 0.5 selects rows with mass from 1399.5 to 1400.5 inclusive.
                minusLimit = individualMass - individualTolerance;
                plusLimit = individualMass + individualTolerance;
            }

            // connection to database
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();          
            {
                // search query
                SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3,  C4, C5, c6, C7, C8, C9, C10 FROM " + savetable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit, cnn);
                // The thirteen selected columns become the thirteen columns of the file, in SELECT
                // order, with their column names as the header line.
                SqlCeDataAdapter adapter = new SqlCeDataAdapter();
                adapter.SelectCommand = queryCommand;

                DataTable tempTbl = new DataTable();
                adapter.Fill(tempTbl);

                //string builder to convert datatable to CSV
                StringBuilder sb = new StringBuilder();
                // Each column name is written followed by a semicolon, giving for example
                // "wantedmass;mass;diff;C1;...;C10;" before the trailing separator is removed.
                foreach (DataColumn col in tempTbl.Columns)
                {
                    sb.Append(col.ColumnName + ';');
                }
                // Drops the last semicolon of the header line; this needs at least one column,
                // which the fixed SELECT list guarantees even when no row matches.
                sb.Remove(sb.Length - 1, 1);
                sb.Append(Environment.NewLine);

                foreach (DataRow row in tempTbl.Rows)
                {
                    for (int i = 0; i < tempTbl.Columns.Count; i++)
                    {
                        // Every value, including the last, is followed by a semicolon, so data
                        // lines end with ";" while the header line does not; a NULL cell is
                        // written as an empty field.
                        sb.Append(row[i].ToString() + ";");
                    }
                    sb.Append(Environment.NewLine);
                }
                {
                    // Default output path kept if the dialog is cancelled: the file is then
                    // written as results.csv in the executable's folder set above.
                    string strFilPath = "results.csv";
                    saveD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
                    // Pre-fills the dialog's file name box with a wildcard so the list shows only
                    // matching files on first open.
                    saveD.FileName = "*.csv";
                    saveD.InitialDirectory = Directory.GetCurrentDirectory();

                    // Save the file.
                    if (saveD.ShowDialog() == DialogResult.OK)
                    {
                        strFilPath = saveD.FileName;
                    }

                    if (strFilPath == string.Empty) return;
                    File.WriteAllText(strFilPath, sb.ToString());

                }
            }
            cnn.Close();
        }

        /// <summary>
        /// Rebinds outgrid to rows of output_table: when filterbox is checked, only rows whose
        /// wantedmass lies within the tolerance of the mass in inputgrid's first selected cell;
        /// otherwise every row. It reads the tables left by the last search, including any rows
        /// CeramQuery already deleted.
        /// </summary>
        public void FilterResults(CheckBox filterbox, DataGridView inputgrid, DataGridView outgrid, string output_table, TextBox tolerance_box)
        {
            double selectMass, individualTolerance, minusLimit, plusLimit;

            // The tolerance is read from the box on every call, so editing it and clicking another
            // search mass re-filters with the new width.
            individualTolerance = System.Convert.ToDouble(tolerance_box.Text);
            // Needs at least one selected cell in inputgrid; the value of the first selected cell,
            // as text, is parsed as the centre mass.
            if (!System.Convert.IsDBNull(inputgrid.SelectedCells[0].Value.ToString()))
            {
                selectMass = System.Convert.ToDouble(inputgrid.SelectedCells[0].Value.ToString());
                // Clicking 810.682 with tolerance 0.5 gives the window 810.182 to 811.182.
                minusLimit = selectMass - individualTolerance;
                plusLimit = selectMass + individualTolerance;

                // connection to database
                SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
                cnn.Open();

                //filter command
                DataTable tbl = new DataTable();
                SqlCeDataAdapter adapter = new SqlCeDataAdapter();

                // The test is on wantedmass, not mass, so the filter shows the hits found for
                // search masses near the clicked one, not reference masses near it.
                if (filterbox.Checked == true)
                {
                    SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3, C4, C5, C6, C7, C8, C9, C10 from " + output_table + " WHERE wantedmass BETWEEN " + minusLimit + " AND " + plusLimit, cnn);
                    queryCommand.ExecuteNonQuery();

                    adapter.SelectCommand = queryCommand;
                    adapter.Fill(tbl);

                    // outgrid gets a new DataTable on each call, so any sort the user applied is
                    // lost.
                    outgrid.DataSource = tbl;
                }                
                else
                {
                    // The unfiltered view includes C6 to C10, which Find and CeramQuery do not
                    // show.
                    SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3, C4, C5, C6, C7, C8, C9, C10 from " + output_table, cnn);
                    queryCommand.ExecuteNonQuery();

                    adapter.SelectCommand = queryCommand;
                    adapter.Fill(tbl);

                    outgrid.DataSource = tbl;
                }
                cnn.Close();
            }
        }

        /// <summary>
        /// Runs the list search: column 0 of each grid_ref row is a search mass, matched against
        /// masstable within plus or minus the tolerance in tolerance_ref. Matches go into
        /// resulttable, search masses with no match into noresult_table; the method then fills
        /// diff, binds result_grid_ref and not_found_grid_ref, and writes both counts into
        /// resultnum and noresultnum.
        /// </summary>
        public void Find(DataGridView grid_ref, TextBox tolerance_ref, DataGridView result_grid_ref, DataGridView not_found_grid_ref, TextBox resultnum, TextBox noresultnum, string masstable, string resulttable, string noresult_table)
        {
            // Clears the old results from view before the long run so stale rows are not shown
            // beside a new search.
            result_grid_ref.DataSource = null;

            string rtbtxt = Convert.ToString(DateTime.Now) + " - Search by list started\n";
            reporttext.AppendText(rtbtxt);
            reporttext.ScrollToCaret();
            // SaveFile writes the whole log box as RTF, replacing log.txt each time, so the file
            // always holds the full log so far.
            reporttext.SaveFile("log.txt");

            double searchMass, searchTolerance, minusLimit, plusLimit;
            // searchbutton_Click_1 passes SearchGrid, which does not allow adding rows, so
            // RowCount counts only data rows and no empty new-row line reaches the mass
            // conversion.
            int gridRowCount = grid_ref.RowCount;

            // term1 to term10 hold the exclusion labels by position; positions past the exclusion
            // count stay empty and become "%%" parameters that the chosen query text never
            // references.
            string term1 = "";
            string term2 = "";
            string term3 = "";
            string term4 = "";
            string term5 = "";
            string term6 = "";
            string term7 = "";
            string term8 = "";
            string term9 = "";
            string term10 = "";
            // Only its Count is used, to pick the query text below; excludelist has ten entries,
            // so Count runs from 0 to 10 and there is one branch for each count from 1 to 10.
            List<string> excludeTerms = new List<string>();

            // Cleared because CeramQuery and FindOne fill the same listBox with their own entries.
            listBox.Items.Clear();
            // An unchecked entry in excludelist is an exclusion. Form1_Load checks every entry, so
            // by default nothing is excluded. excludeTerms and listBox are filled in step, and the
            // queries read the terms from listBox, so their order must match.
            for (int i = 0; i < excludelist.Items.Count; i++)
            {
                // The comparison is against the text "Checked", so an Indeterminate item would
                // also count as an exclusion.
                if (excludelist.GetItemCheckState(i).ToString() != "Checked")
                {
                    // The entry shown as "Globo" is matched in the C columns as the text "Gb".
                    string term = excludelist.Items[i].ToString() == "Globo" ? "Gb" : excludelist.Items[i].ToString();
                    excludeTerms.Add(term);
                    listBox.Items.Add(term);
                }
            }

            // Sets the executable's folder as current directory so that mass_baza.sdf and log.txt
            // resolve there for the rest of the search.
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName);

            // connection to database
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            DataTable table = new DataTable();
            SqlCeDataAdapter adapter = new SqlCeDataAdapter();

            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            // Emptying the result and no-result tables first makes each run start from nothing;
            // the per-row insert and the count below both depend on it.
            cmd.CommandText = "DELETE FROM " + resulttable;
            cmd.ExecuteNonQuery();
            cmd.CommandText = "DELETE FROM " + noresult_table;
            cmd.ExecuteNonQuery();

            // excludes is emptied on every list search.
            cmd.CommandText = "DELETE FROM excludes";
            cmd.ExecuteNonQuery();

            // One pass per search mass; each pass issues an INSERT ... SELECT and then a count
            // query on the same open connection.
            for (int i = 0; i < gridRowCount; i++)
            {
                // Parsed inside the loop, so a non-numeric tolerance throws on the first row after
                // the tables above have already been emptied.
                searchTolerance = System.Convert.ToDouble(tolerance_ref.Text);
                searchMass = System.Convert.ToDouble(grid_ref.Rows[i].Cells[0].Value);
                {
                    // Search mass 810.682 with tolerance 0.5 gives limits 810.182 and 811.182;
                    // BETWEEN keeps both ends.
                    minusLimit = searchMass - searchTolerance;
                    plusLimit = searchMass + searchTolerance;
                }

                // query copies matching rows into the result table; query2 is used afterwards to
                // count what now lies in the window.
                SqlCeCommand query = new SqlCeCommand();
                SqlCeCommand query2 = new SqlCeCommand();

                query.Connection = cnn;
                query2.Connection = cnn;

                // With exclusions, only C1, C2 and C3 are tested, each with NOT LIKE against every
                // term wrapped in %, so a label matches anywhere inside the text; C4 and C5 are
                // copied but not tested, and C6 to C10 are not copied, so they stay empty in the
                // result table.
                if (excludeTerms.Count != 0)
                {
                    if (excludeTerms.Count == 1)
                    {
                        // One unchecked entry, for example "sulfo", yields @string1 = "%sulfo%",
                        // and a row survives only if none of C1, C2, C3 contains "sulfo". A row
                        // whose C1, C2 or C3 is NULL fails NOT LIKE under SQL rules and is
                        // dropped; ImportCSV stores empty strings rather than NULL for missing
                        // fields.
                        term1 = listBox.Items[0].ToString();
                        // The mass limits are written into the SQL text from the doubles, while
                        // the search mass and the tolerance go in as parameters.
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                             " AND C1 NOT LIKE @string1 "+
                             " AND C2 NOT LIKE @string1 " +
                             " AND C3 NOT LIKE @string1 ";
                    }
                    // Each higher count adds one more NOT LIKE per tested column; the branch for n
                    // terms references @string1 to @stringn and reads the first n labels from
                    // listBox.
                    if (excludeTerms.Count == 2)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 " +
                             " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 ";
                    }

                    if (excludeTerms.Count == 3)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 " +
                             " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 " ;
                    }


                    if (excludeTerms.Count == 4)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 " +
                             " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 " ;

                    }

                    if (excludeTerms.Count == 5)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 " +
                             " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 " ;
                    }

                    if (excludeTerms.Count == 6)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        term6 = listBox.Items[5].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 " +
                          " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6";
                    }

                    if (excludeTerms.Count == 7)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        term6 = listBox.Items[5].ToString();
                        term7 = listBox.Items[6].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 " +
                          " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7";
                    }

                    if (excludeTerms.Count == 8)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        term6 = listBox.Items[5].ToString();
                        term7 = listBox.Items[6].ToString();
                        term8 = listBox.Items[7].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8 " +
                          " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8";
                    }

                    if (excludeTerms.Count == 9)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        term6 = listBox.Items[5].ToString();
                        term7 = listBox.Items[6].ToString();
                        term8 = listBox.Items[7].ToString();
                        term9 = listBox.Items[8].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8  and C1 NOT LIKE @string9" +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8  and C2 NOT LIKE @string9" +
                          " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8  and C3 NOT LIKE @string9";
                    }

                    // Ten is the highest count, reached when every excludelist entry is unchecked;
                    // in that case only rows whose C1 to C3 contain none of the ten labels are
                    // kept.
                    if (excludeTerms.Count == 10)
                    {
                        term1 = listBox.Items[0].ToString();
                        term2 = listBox.Items[1].ToString();
                        term3 = listBox.Items[2].ToString();
                        term4 = listBox.Items[3].ToString();
                        term5 = listBox.Items[4].ToString();
                        term6 = listBox.Items[5].ToString();
                        term7 = listBox.Items[6].ToString();
                        term8 = listBox.Items[7].ToString();
                        term9 = listBox.Items[8].ToString();
                        term10 = listBox.Items[9].ToString();
                        query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                        "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8  and C1 NOT LIKE @string9 and C1 NOT LIKE @string10 " +
                             " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8  and C2 NOT LIKE @string9 and C2 NOT LIKE @string10 " +
                          " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8  and C3 NOT LIKE @string9 and C3 NOT LIKE @string10" ;
                    }

                    // Empties the parameter collection so that the index-based assignments below
                    // start at 0.
                    query.Parameters.Clear();
                }
                else
                {
                    // Without exclusions, all ten C columns are copied; the column lists are
                    // matched by order, so wantedmass before MassID on both sides keeps them
                    // aligned. The @string parameters added below are not referenced by this text.
                    query.CommandText = "INSERT INTO " + resulttable + " (wantedmass, MassID, mass, Tolerance,  C1, C2, C3, C4, C5, C6, C7, C8, C9, C10) " +
                    "SELECT @wanted_mass, MassID, mass,  @search_tolerance, C1, C2, C3, C4, C5, C6, C7, C8, C9, C10 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit;
                }
                // Parameter values are set by index, so @wanted_mass must be added first and
                // @search_tolerance second; the wanted mass is the grid cell value itself, stored
                // as Float.
                query.Parameters.Add("@wanted_mass", SqlDbType.Float);
                query.Parameters[0].Value = grid_ref.Rows[i].Cells[0].Value;

                query.Parameters.Add("@search_tolerance", SqlDbType.Float);
                query.Parameters[1].Value = searchTolerance;

                // All ten patterns are added whatever the count, each wrapped in % for a substring
                // match; a copy of each pattern is appended to the hidden list1, ten entries per
                // search row.
                query.Parameters.Add("@string1", SqlDbType.NVarChar).Value = "%" + term1 + "%";
                list1.Items.Add(query.Parameters[2].Value.ToString());

                query.Parameters.Add("@string2", SqlDbType.NVarChar).Value = "%" + term2 + "%";
                list1.Items.Add(query.Parameters[3].Value.ToString());

                query.Parameters.Add("@string3", SqlDbType.NVarChar).Value = "%" + term3 + "%";
                list1.Items.Add(query.Parameters[4].Value.ToString());

                query.Parameters.Add("@string4", SqlDbType.NVarChar).Value = "%" + term4 + "%";
                list1.Items.Add(query.Parameters[5].Value.ToString());

                query.Parameters.Add("@string5", SqlDbType.NVarChar).Value = "%" + term5 + "%";
                list1.Items.Add(query.Parameters[6].Value.ToString());

                query.Parameters.Add("@string6", SqlDbType.NVarChar).Value = "%" + term6 + "%";
                list1.Items.Add(query.Parameters[7].Value.ToString());

                query.Parameters.Add("@string7", SqlDbType.NVarChar).Value = "%" + term7 + "%";
                list1.Items.Add(query.Parameters[8].Value.ToString());

                query.Parameters.Add("@string8", SqlDbType.NVarChar).Value = "%" + term8 + "%";
                list1.Items.Add(query.Parameters[9].Value.ToString());

                query.Parameters.Add("@string9", SqlDbType.NVarChar).Value = "%" + term9 + "%";
                list1.Items.Add(query.Parameters[10].Value.ToString());

                query.Parameters.Add("@string10", SqlDbType.NVarChar).Value = "%" + term10 + "%";
                list1.Items.Add(query.Parameters[11].Value.ToString());

                // Performs the INSERT ... SELECT; its row count is not read, the hits are counted
                // separately below.
                query.ExecuteNonQuery();

                // control for empty search results
                table.Clear();
                // get the result count
                query2.CommandText = "SELECT mass FROM " + resulttable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit;
                // Counts every result row in this window, including rows inserted for earlier
                // search masses that fall inside it; those rows passed the same filter, so they
                // would have matched this mass too.
                query2.ExecuteNonQuery();
                adapter.SelectCommand = query2;
                adapter.Fill(table);

                // Zero rows means the search mass had no match after exclusions, and it is
                // appended to the no-result table as sent, with no rounding.
                if (table.Rows.Count == 0)
                {
                    string sqlstring = "INSERT INTO " + noresult_table + " (wantedmass) VALUES (@nomass)";
                    SqlCeCommand iCMD = new SqlCeCommand(sqlstring, cnn);
                    iCMD.Parameters.Add("@nomass", SqlDbType.Float);
                    iCMD.Parameters[0].Value = grid_ref.Rows[i].Cells[0].Value;
                    iCMD.ExecuteNonQuery();
                }
            }

            SqlCeCommand query3 = new SqlCeCommand();
            query3.Connection = cnn;
            // Filled once for all rows after the loop: wanted 810.682 against found 810.5 gives
            // 0.182, against 811.0 gives ROUND(-0.318) and then 0.318.
            query3.CommandText = "UPDATE " + resulttable + " SET diff = ABS(ROUND(wantedmass - mass, 3))";
            query3.ExecuteNonQuery();

            // database query for NOT FOUND masses
            table.Clear();
            DataTable table2 = new DataTable();
            // Reads back all search masses without a match for the not-found grid and count.
            String sqlselect2 = "SELECT wantedmass FROM " + noresult_table;
            SqlCeDataAdapter dAdapter = new SqlCeDataAdapter(sqlselect2, cnn);
            dAdapter.Fill(table2);

            // database query for FOUND masses
            DataTable table3 = new DataTable();
            // Only C1 to C5 are read back, even when the no-exclusion insert also filled C6 to
            // C10; these eight columns put wantedmass, mass and diff at indexes 0 to 2, which the
            // callers' header code relies on.
            SqlCeCommand cmd2 = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3, C4, C5 from " + resulttable, cnn);
            SqlCeDataAdapter dAdapter2 = new SqlCeDataAdapter();
            dAdapter2.SelectCommand = cmd2;
            cmd2.ExecuteNonQuery();
            dAdapter2.Fill(table3);

            // display FOUND masses
            result_grid_ref.DataSource = table3;

            // display NOT FOUND masses
            not_found_grid_ref.DataSource = table2;

            // display result and not-found result numbers
            resultnum.Text = System.Convert.ToString(table3.Rows.Count);
            // The counts come from the tables just read, not from the grids, so they do not depend
            // on grid settings.
            noresultnum.Text = System.Convert.ToString(table2.Rows.Count);

            string rtbcompl = System.Convert.ToString(DateTime.Now) + " - Search by list completed, number of results: " + System.Convert.ToString(table3.Rows.Count) +
                ", masses NOT found " + System.Convert.ToString(table2.Rows.Count) + "\n";

            // point is the text length before the append, so the selection covers exactly the
            // appended line and only that line turns brown.
            int point = reporttext.TextLength;
            reporttext.AppendText(rtbcompl);
            reporttext.SelectionStart = point;
            reporttext.SelectionLength = rtbcompl.Length;
            reporttext.SelectionColor = Color.Brown;

            reporttext.ScrollToCaret();
            reporttext.SaveFile("log.txt");

            cnn.Close();
        }

        /// <summary>
        /// Searches for one mass and shares the result and no-result tables with Find, so running
        /// it wipes the list search's rows from those tables. It reads the mass and tolerance from
        /// massBox1 and tolBox2 rather than from text_ref and tolerance_ref, and writes the counts
        /// into resultnum and noresultnum.
        /// </summary>
        public void FindOne(TextBox text_ref, TextBox tolerance_ref, DataGridView result_grid_ref, TextBox resultnum, TextBox noresultnum, string masstable, string resulttable, string noresult_table)
        {
            result_grid_ref.DataSource = null;

            string rtbtxt = Convert.ToString(DateTime.Now) + " - Individual mass search started\n";
            reporttext.AppendText(rtbtxt);
            reporttext.ScrollToCaret();
            reporttext.SaveFile("log.txt");

            double searchMass, searchTolerance, minusLimit, plusLimit;
            string term1 = "";
            string term2 = "";
            string term3 = "";
            string term4 = "";
            string term5 = "";
            string term6 = "";
            string term7 = "";
            string term8 = "";
            string term9 = "";
            string term10 = "";
            List<string> excludeTerms = new List<string>();

            listBox.Items.Clear();
            // Unlike Find, this also clears list1 before the ten patterns are appended again.
            list1.Items.Clear();

            for (int i = 0; i < excludelist.Items.Count; i++)
            {
                if (excludelist.GetItemCheckState(i).ToString() != "Checked")
                {
                    // The entry shown as "Globo" is matched in the C columns as the text "Gb". The
                    // other entries are matched by their label as shown, as in Find.
                    if (excludelist.Items[i].ToString() == "Globo")
                    {
                        excludeTerms.Add("Gb");
                        listBox.Items.Add("Gb");
                    }
                    else
                    {
                        excludeTerms.Add(excludelist.Items[i].ToString());
                        listBox.Items.Add(excludelist.Items[i].ToString());
                    }
                }
            }

            // Executable's folder as current directory, so the relative database file and log.txt
            // are found there.
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName);

            // connection to database mass_baza.sdf
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            DataTable table = new DataTable();
            SqlCeDataAdapter adapter = new SqlCeDataAdapter();

            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            // Emptied so that only this search's rows remain; the excludes table is left as it is.
            cmd.CommandText = "DELETE FROM " + resulttable;
            cmd.ExecuteNonQuery();

            cmd.CommandText = "DELETE FROM " + noresult_table;
            cmd.ExecuteNonQuery();

            // Non-numeric text in either box throws FormatException after the two tables above
            // have been emptied.
            searchTolerance = System.Convert.ToDouble(tolBox2.Text);
            searchMass = System.Convert.ToDouble(massBox1.Text);
            // Mass 1400 with tolerance 0.5 gives limits 1399.5 and 1400.5.
            minusLimit = searchMass - searchTolerance;
            plusLimit = searchMass + searchTolerance;

            SqlCeCommand query = new SqlCeCommand();
            SqlCeCommand query2 = new SqlCeCommand();
            query.Connection = cnn;
            query2.Connection = cnn;

            // The branch structure matches Find: the exclusion count picks a query whose NOT LIKE
            // tests cover C1, C2 and C3 with @string1 to @stringn.
            if (excludeTerms.Count != 0)
            {
                if (excludeTerms.Count == 1)
                {
                    term1 = listBox.Items[0].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                         " AND C1 NOT LIKE @string1 " +
                         " AND C2 NOT LIKE @string1 " +
                         " AND C3 NOT LIKE @string1 ";
                }
                if (excludeTerms.Count == 2)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                        " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 " +
                        " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 " +
                        " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 ";
                }

                if (excludeTerms.Count == 3)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                         " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 " +
                         " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 ";
                }


                if (excludeTerms.Count == 4)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 " +
                         " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 ";

                }

                if (excludeTerms.Count == 5)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 " +
                         " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 ";
                }

                if (excludeTerms.Count == 6)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    term6 = listBox.Items[5].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 " +
                      " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6";
                }

                if (excludeTerms.Count == 7)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    term6 = listBox.Items[5].ToString();
                    term7 = listBox.Items[6].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 " +
                      " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7";
                }

                if (excludeTerms.Count == 8)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    term6 = listBox.Items[5].ToString();
                    term7 = listBox.Items[6].ToString();
                    term8 = listBox.Items[7].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8 " +
                      " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8";
                }

                if (excludeTerms.Count == 9)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    term6 = listBox.Items[5].ToString();
                    term7 = listBox.Items[6].ToString();
                    term8 = listBox.Items[7].ToString();
                    term9 = listBox.Items[8].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8  and C1 NOT LIKE @string9" +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8  and C2 NOT LIKE @string9" +
                      " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8  and C3 NOT LIKE @string9";
                }

                if (excludeTerms.Count == 10)
                {
                    term1 = listBox.Items[0].ToString();
                    term2 = listBox.Items[1].ToString();
                    term3 = listBox.Items[2].ToString();
                    term4 = listBox.Items[3].ToString();
                    term5 = listBox.Items[4].ToString();
                    term6 = listBox.Items[5].ToString();
                    term7 = listBox.Items[6].ToString();
                    term8 = listBox.Items[7].ToString();
                    term9 = listBox.Items[8].ToString();
                    term10 = listBox.Items[9].ToString();
                    query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass, mass, Tolerance,  C1, C2, C3, C4, C5) " +
                    "SELECT massid, @wanted_mass,  mass, @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit +
                           " AND C1 NOT LIKE @string1 AND C1 NOT LIKE @string2 and C1 NOT LIKE @string3 and C1 NOT LIKE @string4 and C1 NOT LIKE @string5 and C1 NOT LIKE @string6 and C1 NOT LIKE @string7 and C1 NOT LIKE @string8  and C1 NOT LIKE @string9 and C1 NOT LIKE @string10 " +
                         " AND C2 NOT LIKE @string1 AND C2 NOT LIKE @string2 and C2 NOT LIKE @string3 and C2 NOT LIKE @string4 and C2 NOT LIKE @string5 and C2 NOT LIKE @string6 and C2 NOT LIKE @string7 and C2 NOT LIKE @string8  and C2 NOT LIKE @string9 and C2 NOT LIKE @string10 " +
                      " AND C3 NOT LIKE @string1 AND C3 NOT LIKE @string2 and C3 NOT LIKE @string3 and C3 NOT LIKE @string4 and C3 NOT LIKE @string5 and C3 NOT LIKE @string6 and C3 NOT LIKE @string7 and C3 NOT LIKE @string8  and C3 NOT LIKE @string9 and C3 NOT LIKE @string10";
                }

                // The collection is cleared and rebuilt in a fixed order, because values are
                // assigned by index: 0 is the mass, 1 the tolerance, 2 to 11 the ten patterns.
                query.Parameters.Clear();
                query.Parameters.Add("@wanted_mass", SqlDbType.Float);
                // The mass is passed as the box text while the parameter type is Float, so the
                // provider converts the text.
                query.Parameters[0].Value = massBox1.Text;

                query.Parameters.Add("@search_tolerance", SqlDbType.Float);
                query.Parameters[1].Value = searchTolerance;

                query.Parameters.Add("@string1", SqlDbType.NVarChar).Value = "%" + term1 + "%";
                list1.Items.Add(query.Parameters[2].Value.ToString());

                query.Parameters.Add("@string2", SqlDbType.NVarChar).Value = "%" + term2 + "%";
                list1.Items.Add(query.Parameters[3].Value.ToString());

                query.Parameters.Add("@string3", SqlDbType.NVarChar).Value = "%" + term3 + "%";
                list1.Items.Add(query.Parameters[4].Value.ToString());

                query.Parameters.Add("@string4", SqlDbType.NVarChar).Value = "%" + term4 + "%";
                list1.Items.Add(query.Parameters[5].Value.ToString());

                query.Parameters.Add("@string5", SqlDbType.NVarChar).Value = "%" + term5 + "%";
                list1.Items.Add(query.Parameters[6].Value.ToString());

                query.Parameters.Add("@string6", SqlDbType.NVarChar).Value = "%" + term6 + "%";
                list1.Items.Add(query.Parameters[7].Value.ToString());

                query.Parameters.Add("@string7", SqlDbType.NVarChar).Value = "%" + term7 + "%";
                list1.Items.Add(query.Parameters[8].Value.ToString());

                query.Parameters.Add("@string8", SqlDbType.NVarChar).Value = "%" + term8 + "%";
                list1.Items.Add(query.Parameters[9].Value.ToString());

                query.Parameters.Add("@string9", SqlDbType.NVarChar).Value = "%" + term9 + "%";
                list1.Items.Add(query.Parameters[10].Value.ToString());

                query.Parameters.Add("@string10", SqlDbType.NVarChar).Value = "%" + term10 + "%";
                list1.Items.Add(query.Parameters[11].Value.ToString());

                query.ExecuteNonQuery();
            }
            else
            {
                // Without exclusions this insert copies only C1 to C5, unlike Find's no-exclusion
                // insert, and it adds no @string parameters.
                query.CommandText = "INSERT INTO " + resulttable + " (massid, wantedmass,  mass, Tolerance,  C1, C2, C3, C4, C5) " +
                "SELECT massid, @wanted_mass, mass,  @search_tolerance, C1, C2, C3, C4, C5 FROM " + masstable + " WHERE Mass BETWEEN " + minusLimit + " AND " + plusLimit;
                query.Parameters.Add("@wanted_mass", SqlDbType.Float);
                query.Parameters[0].Value = massBox1.Text;

                query.Parameters.Add("@search_tolerance", SqlDbType.Float);
                query.Parameters[1].Value = searchTolerance;
                query.ExecuteNonQuery();
            }

            // database query for NOT FOUND masses
            table.Clear();
            // With only one search mass, any row in this window comes from the insert just run, so
            // zero rows means no match.
            query2.CommandText = "SELECT mass FROM " + resulttable + " WHERE mass BETWEEN " + minusLimit + " AND " + plusLimit;

            query2.ExecuteNonQuery();
            adapter.SelectCommand = query2;
            adapter.Fill(table);

            if (table.Rows.Count == 0)
            {
                string sqlstring = "INSERT INTO " + noresult_table + " (wantedmass) VALUES (@nomass)";
                SqlCeCommand iCMD = new SqlCeCommand(sqlstring, cnn);
                iCMD.Parameters.Add("@nomass", SqlDbType.Float);
                // The missed mass is stored from the box text, converted by the Float parameter
                // type.
                iCMD.Parameters[0].Value = massBox1.Text;
                iCMD.ExecuteNonQuery();
            }

            SqlCeCommand query3 = new SqlCeCommand();
            query3.Connection = cnn;
            // Filled after the insert: 1400 against a found 1399.8 gives 0.2.
            query3.CommandText = "UPDATE " + resulttable + " SET diff = ABS(ROUND(wantedmass - mass, 3))";
            query3.ExecuteNonQuery();

            // database query for NOT FOUND masses
            table.Clear();
            DataTable table2 = new DataTable();
            String sqlselect2 = "SELECT wantedmass FROM " + noresult_table;
            SqlCeDataAdapter dAdapter = new SqlCeDataAdapter(sqlselect2, cnn);
            // Holds at most one row here, since the no-result table was emptied and only this mass
            // can be added.
            dAdapter.Fill(table2);

            // database query for FOUND masses
            DataTable table3 = new DataTable();
            // Same eight columns as Find, so wantedmass, mass and diff sit at indexes 0 to 2 for
            // button4_Click_1's headers.
            SqlCeCommand cmd2 = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3, C4, C5 FROM " + resulttable, cnn);
            SqlCeDataAdapter dAdapter2 = new SqlCeDataAdapter();
            dAdapter2.SelectCommand = cmd2;
            cmd2.ExecuteNonQuery();
            dAdapter2.Fill(table3);
            result_grid_ref.DataSource = table3;
            resultnum.Text = System.Convert.ToString(table3.Rows.Count);
            // noresultnum gets 1 when the mass was not found and 0 otherwise.
            noresultnum.Text = System.Convert.ToString(table2.Rows.Count);


            string rtbcompl = System.Convert.ToString(DateTime.Now) + " - Individual mass search completed, number of results: " + System.Convert.ToString(table3.Rows.Count) +
                ", masses NOT found " + System.Convert.ToString(table2.Rows.Count) + "\n";

            int point = reporttext.TextLength;
            reporttext.AppendText(rtbcompl);
            reporttext.SelectionStart = point;
            reporttext.SelectionLength = rtbcompl.Length;
            reporttext.SelectionColor = Color.Brown;


            reporttext.ScrollToCaret();
            reporttext.SaveFile("log.txt");

            cnn.Close();
        }

        // file dialogue paths
        private string DialogPath = Directory.GetCurrentDirectory();

        /// <summary>
        /// Replaces the rows of tablename with the numeric lines of a semicolon-separated file,
        /// then shows the table's mass column in resultgrid_ref and its row count in
        /// recnum_control. While IsReference is true it also rebuilds wanted_compare from the
        /// wanted table.
        /// </summary>
        public void ImportCSV(string filename, DataGridView resultgrid_ref, string tablename, TextBox recnum_control)
        {
            // Executable's folder as current directory so the relative database path, a relative
            // filename and log.txt all resolve there.
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName);

            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            // command for select clause
            SqlCeDataAdapter adapter = new SqlCeDataAdapter();

            //command for insert clause
            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            //command for delete everything beore adding from CSV
            SqlCeCommand deleteCMD = new SqlCeCommand();

            //start message
            string rtbtxt = Convert.ToString(DateTime.Now) + " - DB import started ... \n";
            reporttext.AppendText(rtbtxt);
            // This first value of point is replaced before it is used for colouring.
            int point = reporttext.TextLength;
            resultgrid_ref.DataSource = null;

            reporttext.ScrollToCaret();
            reporttext.SaveFile("log.txt");

            deleteCMD.Connection = cnn;
            // The table is emptied before the file is checked, so a missing file leaves it with no
            // rows.
            deleteCMD.CommandText = "DELETE FROM " + tablename;
            deleteCMD.ExecuteNonQuery();

            int rowsAffected = 0;
            int counter = 0;

            // Compares the state's name with "Open"; the else branch logs a red failure line.
            if (cnn.State.ToString() == "Open")
            {
                // A missing file writes a plain line to the log without colouring it or saving
                // log.txt.
                if (File.Exists(filename))
                {
                    String[] strrowdata = null;
                    StreamReader sr = new StreamReader(filename);

                    // Peek returns -1 at the end of the stream, which ends the loop; because the
                    // test is greater than 1, a next character with code 0 or 1 also ends it.
                    while (sr.Peek() > 1)
                    {
                        counter++;
                        string data = sr.ReadLine();
                        // Fields must be separated by semicolons; a comma-separated line stays one
                        // field, fails the number test below and is skipped.
                        strrowdata = data.Split(';');
                        int dlstrrowdata = 150;
                        // Resizing to 150 pads short lines with nulls so indexes 1 to 10 always
                        // exist; only fields 0 to 10 are stored, and anything past field 150 is
                        // cut off.
                        Array.Resize(ref strrowdata, dlstrrowdata);

                        // Only lines whose first field parses as a number in the current culture
                        // are stored, so a header line or a blank line is skipped but still
                        // counted.
                        if (double.TryParse(strrowdata[0], out _))
                        {
                            try
                            {
                                //try to import data into database
                                cmd.CommandText = "INSERT INTO " + tablename + "(massid, mass, C1, C2, C3,  C4, C5, C6,C7, C8, C9, C10 ) " +
                                    "VALUES (@massid, @mass, @c1, @c2, @c3, @c4, @c5, @c6, @c7, @c8, @c9, @c10)";
                                // Parameters are rebuilt for each line because the same command
                                // object is reused for every insert.
                                cmd.Parameters.Clear();
                                // The mass is parsed a second time here; it cannot fail, since
                                // TryParse above accepted the same text.
                                cmd.Parameters.Add("@massid", SqlDbType.Int).Value = counter;
                                cmd.Parameters.Add("@mass", SqlDbType.Float).Value = double.Parse(strrowdata[0]);
                                for (int col = 1; col <= 10; col++)
                                {
                                    // A missing field, null after the resize, is stored as an
                                    // empty string instead of NULL, which lets the row pass the
                                    // NOT LIKE tests in Find and FindOne.
                                    cmd.Parameters.Add("@c" + col, SqlDbType.NVarChar).Value = strrowdata[col] ?? "";
                                }

                                cmd.Connection = cnn;
                                // A result of -1 is logged as a line error without stopping the
                                // import.
                                rowsAffected = cmd.ExecuteNonQuery();
                                if (rowsAffected == -1)
                                {
                                    reporttext.AppendText("Line: " + counter + " error\n");
                                }
                            }
                            catch (SqlCeException ex)
                            {
                                // Only SqlCeException is caught: the failing line is logged in red
                                // with its first fields, the log is saved, and the import
                                // continues with the next line.
                                string rtb1 = "Line: " + counter + " Error: " + ex.Message + "\n";
                                int point1 = reporttext.TextLength;
                                reporttext.AppendText(rtb1);
                                reporttext.AppendText(System.Convert.ToDouble(strrowdata[0]) + "  -  " + strrowdata[1] + " - " + strrowdata[2]);
                                reporttext.AppendText("\nDuljina strrowdata " + System.Convert.ToString(strrowdata.Length));
                                reporttext.SelectionStart = point1;
                                reporttext.SelectionLength = rtb1.Length;
                                reporttext.SelectionColor = Color.Red;

                                // mark scroll caret position in log file
                                reporttext.ScrollToCaret();
                                reporttext.SaveFile("log.txt");
                            }
                        }
                    }

                    sr.Close();

                    // if import is done from reference file
                    if (IsReference == true)
                    {
                        // importiraj referentne mase u tablicu wanted_compare

                        deleteCMD.Connection = cnn;
                        // wanted_compare is emptied and rebuilt from the wanted table after every
                        // import while IsReference is true, whichever table this call imported.
                        deleteCMD.CommandText = "DELETE FROM wanted_compare";
                        deleteCMD.ExecuteNonQuery();

                        SqlCeCommand cmd3 = new SqlCeCommand();
                        cmd3.Connection = cnn;

                        // Copies each wanted row whose Mass equals another wanted row's Mass plus
                        // 21: with masses 800 and 821, the 821 row is copied. The test is exact
                        // equality on the stored values, so 821.0001 would not match, and two rows
                        // at 800 copy the 821 row twice.
                        cmd3.CommandText = "INSERT INTO wanted_compare (id, massid, wantedmass, rasultmass, tolerance, mass) " +
                            "SELECT id, massid, wantedmass, rasultmass, tolerance, mass  FROM wanted " +
                            "INNER JOIN (SELECT Mass + 21 AS NewMass FROM wanted) AS NewMasses " +
                            "ON NewMasses.NewMass = wanted.Mass";
                        cmd3.ExecuteNonQuery();

                        SqlCeCommand tableFill = new SqlCeCommand();
                        tableFill.Connection = cnn;
                        tableFill.CommandText = "SELECT * FROM wanted_compare";
                        SqlCeDataAdapter adapter4 = new SqlCeDataAdapter();
                        adapter4.SelectCommand = tableFill;

                        DataTable table5 = new DataTable();
                        adapter4.Fill(table5);

                        // CompareGrid is bound here but hidden in InitializeComponent.
                        CompareGrid.DataSource = table5;
                    }

                    cnn.Close();
                    cnn.Open();
                    // The insert command is reused for the select; its last parameters stay
                    // attached but the select text does not reference them.
                    adapter.SelectCommand = cmd;
                    
                    // select queryji za prikaz imported data u gridu
                    cmd.CommandText = "SELECT mass FROM " + tablename + " ORDER BY Wantedmass ASC";
                    DataTable table = new DataTable();
                    // The grid shows only the mass column, in order of the table's Wantedmass
                    // column.
                    adapter.Fill(table);
                    // The grids passed in do not allow adding rows, so the grid RowCount written
                    // to recnum_control below equals the number of stored rows.
                    resultgrid_ref.DataSource = table;

                    // prikaz rednog broja zadnjeg elementa u tablici (>broj redova u tablici)
                    recnum_control.Text = System.Convert.ToString(resultgrid_ref.RowCount);

                    // text for reports
                    rtbtxt = System.Convert.ToString(DateTime.Now) + " - DB import completed - " + System.Convert.ToString(counter) + " lines read from file " +
                        Path.GetFileName(filename) + " and converted to database" + "\n";
                    // point is taken before the append, so the brown colour covers the appended line.
                    point = reporttext.TextLength;
                    reporttext.AppendText(rtbtxt);
                    reporttext.SelectionStart = point;
                    reporttext.SelectionLength = rtbtxt.Length;
                    reporttext.SelectionColor = Color.Brown;

                    reporttext.ScrollToCaret();
                    reporttext.SaveFile("log.txt");

                }
                else
                {
                    // Reached when the file does not exist; the text names the file and the table
                    // stays empty from the delete above.
                    rtbtxt = System.Convert.ToString(DateTime.Now) + " - No file " + Path.GetFileName(filename) + " - connection to database failed\n";
                    reporttext.AppendText(rtbtxt);
                    point = reporttext.TextLength;
                }
            }
            else
            {
                rtbtxt = System.Convert.ToString(DateTime.Now) + " - DB import FAILED for file " + Path.GetFileName(filename) + " no connection to database\n";
                point = reporttext.TextLength;
                reporttext.AppendText(rtbtxt);
                reporttext.SelectionStart = point;
                reporttext.SelectionLength = rtbtxt.Length;
                reporttext.SelectionColor = Color.Red;

                // mark scroll caret position in log file
                reporttext.ScrollToCaret();
                reporttext.SaveFile("log.txt");
            }
            cnn.Close();
        }

        /// <summary>
        /// Runs once, when the form loads: it clears IsReference, opens the database and reads the
        /// masses table, then puts both checklists into their default state.
        /// </summary>
        private void Form1_Load(object sender, EventArgs e)
        {
            IsReference = false;

            // database query for FOUND masses
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            SqlCeCommand cmd2 = new SqlCeCommand();
            cmd2.CommandText = "SELECT * FROM masses";
            cmd2.Connection = cnn;

            DataTable table3 = new DataTable();
            SqlCeDataAdapter dAdapter2 = new SqlCeDataAdapter();
            dAdapter2.SelectCommand = cmd2;
            cmd2.ExecuteNonQuery();
            dAdapter2.Fill(table3);
            cnn.Close();

            // all exlties are defaultly checked
            for (int i = 0; i < excludelist.Items.Count; i++)
            {
                // Checked is the only state the searches treat as not excluded, so after this loop
                // every label is kept until the user unchecks it.
                excludelist.SetItemChecked(i, true);
            }

            for (int i = 0; i < ceramList.Items.Count; i++)
            {
                // Every ceramide entry checked means CeramQuery deletes nothing until one is
                // unchecked.
                ceramList.SetItemChecked(i, true);
            }

        }

        private void button1_Click(object sender, EventArgs e)
        {

        }

        private void textBox1_TextChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Empties the results table and then binds ResultGrid to a DataSet filled from the now
        /// empty table.
        /// </summary>
        private void button2_Click(object sender, EventArgs e)
        {
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            cmd.CommandText = "DELETE FROM results";
            cmd.ExecuteNonQuery();

            SqlCeCommand query = new SqlCeCommand("SELECT wantedmass, mass, C1, C2, C3, C4, C5, C6, C7, C8, C9, C10 from results", cnn);
            SqlCeDataAdapter adapter2 = new SqlCeDataAdapter();
            adapter2.SelectCommand = query;

            DataSet data = new DataSet();
            adapter2.Fill(data);
            ResultGrid.DataSource = data;

            cnn.Close();
        }

        private void button3_Click_2(object sender, EventArgs e)
        {
            // Closes the form without calling CleanUp.
            this.Close();

        }

        /// <summary>
        /// Makes the search list grid the active input and greys out the single-mass box.
        /// </summary>
        private void listradio_Click(object sender, EventArgs e)
        {
            SearchGrid.BackColor = System.Drawing.SystemColors.Info;
            massbox.BackColor = System.Drawing.SystemColors.Window;
            massbox.Enabled = false;
            SearchGrid.Enabled = true;
        }

        /// <summary>
        /// Makes the single-mass box editable and gives it the highlight colour; SearchGrid's
        /// Enabled state is left as it is.
        /// </summary>
        private void groupradio_Click(object sender, EventArgs e)
        {
            SearchGrid.BackColor = System.Drawing.SystemColors.Window;
            massbox.BackColor = System.Drawing.SystemColors.Info;
            massbox.Enabled = true;
        }

        private void dataGridView3_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // Copies the clicked cell's value into the hidden mass box; needs a selected cell.
            massbox.Text = SearchGrid.SelectedCells[0].Value.ToString();

        }

        private void button9_Click(object sender, EventArgs e)
        {
            ResultGrid.DataSource = null;
        }

        private void oneradio_CheckedChanged(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// With filtering on and a non-empty value in the first selected cell, re-filters the
        /// results around that mass.
        /// </summary>
        private void SearchGrid_Click(object sender, EventArgs e)
        {
            if (filtercheck.Checked)
            {
                string sendmass = SearchGrid.SelectedCells[0].Value.ToString();
                if (sendmass != "")
                {
                    FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
                }
            }
        }

        private void filtercheck_CheckedChanged(object sender, EventArgs e)
        {
            // Re-filters on every change of the checkbox, so unchecking it shows all rows again.
            FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
        }

        private void panel12_MouseClick(object sender, MouseEventArgs e)
        {
        }

        /// <summary>
        /// Writes the wantedmass column of savetable to a semicolon-separated file, one mass per
        /// line followed by ";". The Save button on the Unmatched ions tab calls it with
        /// "noresults". Unlike SaveResults and SaveQuery, a cancelled dialog writes nothing.
        /// </summary>
        public void SaveNoResults(string savetable)
        {
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName); 

            // connection to database mass_baza.sdf
            {
                SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
                cnn.Open();

                //send mass does not apply for this results
                SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass FROM " + savetable, cnn);
                SqlCeDataAdapter adapter = new SqlCeDataAdapter();
                adapter.SelectCommand = queryCommand;

                DataTable tempTbl = new DataTable();

                adapter.Fill(tempTbl);

                //string builder to convert datatable to CSV
                StringBuilder sb = new StringBuilder();

                foreach (DataColumn col in tempTbl.Columns)
                {
                    sb.Append(col.ColumnName + ';');
                }

                // Removes the semicolon after the single header name, so the header line is just
                // "wantedmass".
                sb.Remove(sb.Length - 1, 1);
                sb.Append(Environment.NewLine);

                foreach (DataRow row in tempTbl.Rows)
                {
                    for (int i = 0; i < tempTbl.Columns.Count; i++)
                    {
                        sb.Append(row[i].ToString() + ";");
                    }
                    sb.Append(Environment.NewLine);
                }

                {
                    string strFilPath = "results.csv"; 
                    // DialogPath starts as the current directory when the form is created and
                    // becomes the folder of the last search list loaded with button1_Click_1.
                    saveD.InitialDirectory = DialogPath;
                    saveD.Title = "Save as CSV file";
                    saveD.Title = "Select a reference CSV file";
                    saveD.DefaultExt = "csv";
                    saveD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
                    // The index is 1-based, so 2 preselects "All files" in the filter list.
                    saveD.FilterIndex = 2;
                    // RestoreDirectory puts the current directory back after the dialog closes, so
                    // later relative paths still resolve in the executable's folder.
                    saveD.RestoreDirectory = true;

                    // Save the file.
                    if (saveD.ShowDialog() == DialogResult.OK)
                    {
                        strFilPath = saveD.FileName;
                    }
                    else
                    {
                        // Cancelling closes the connection and returns without writing a file.
                        cnn.Close();
                        return;
                    }

                    if (strFilPath == string.Empty) return;
                    File.WriteAllText(strFilPath, sb.ToString());
                    cnn.Close();
                }
            }
        }

        /// <summary>
        /// Writes every row of savetable, thirteen columns, to a semicolon-separated file; the Save
        /// button on the Search tab calls it with "results", so rows removed by CeramQuery are not
        /// written.
        /// </summary>
        public void SaveResults(string savetable)
        {
            Directory.SetCurrentDirectory(Directory.GetParent(System.Windows.Forms.Application.ExecutablePath).FullName); 

            // connection to database mass_baza.sdf
            {
                SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
                cnn.Open();

                //send mass does not apply for this results
                SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3,  C4, C5, c6, C7, C8, C9, C10 from " + savetable, cnn);
                SqlCeDataAdapter adapter = new SqlCeDataAdapter();
                adapter.SelectCommand = queryCommand;

                DataTable tempTbl = new DataTable();

                adapter.Fill(tempTbl);

                //string builder to convert datatable to CSV
                StringBuilder sb = new StringBuilder();

                foreach (DataColumn col in tempTbl.Columns)
                {
                    sb.Append(col.ColumnName + ';');
                }

                // Drops the separator after the last header name; data lines keep a trailing
                // semicolon.
                sb.Remove(sb.Length - 1, 1);
                sb.Append(Environment.NewLine);

                foreach (DataRow row in tempTbl.Rows)
                {
                    for (int i = 0; i < tempTbl.Columns.Count; i++)
                    {
                        sb.Append(row[i].ToString() + ";");
                    }
                    sb.Append(Environment.NewLine);
                }

                {
                    string strFilPath = "results.csv";
                    saveD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
                    // Pre-fills the dialog with results.csv; if the dialog is cancelled, the
                    // default path below writes results.csv in the executable's folder anyway.
                    saveD.FileName = "results.csv";
                    saveD.InitialDirectory = DialogPath;
                    saveD.Title = "Save as CSV file";
                    saveD.Title = "Select a reference CSV file";
                    saveD.DefaultExt = "csv";
                    saveD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
                    // Preselects "All files", the second filter entry.
                    saveD.FilterIndex = 2;
                    saveD.RestoreDirectory = true;

                    // Save the file.
                    if (saveD.ShowDialog() == DialogResult.OK)
                    {
                        strFilPath = saveD.FileName;
                    }

                    if (strFilPath == string.Empty) return;
                    File.WriteAllText(strFilPath, sb.ToString());
                    cnn.Close();
                }
            }
        }

        /// <summary>
        /// Fires about a second after the form is created and loads baza.csv from the current
        /// directory into the masses table, shown in the hidden csvgrid with its count in the
        /// hidden masscountBox.
        /// </summary>
        private void timer_Tick(object sender, EventArgs e)
        {
            ImportCSV("baza.csv", csvgrid, "masses", masscountBox);
            // Disabling the timer after the import keeps the database from being re-imported on
            // later ticks.
            timer.Enabled = false;
        }

        private void button6_Click(object sender, EventArgs e)
        {

        }

        private void panel21_Paint(object sender, PaintEventArgs e)
        {

        }

        private void exitToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Ends the application without CleanUp, so the working tables keep their rows in the
            // database file.
            Application.Exit();
        }

        private void settingsToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Opens setForm as a modal dialog and waits until it is closed.
            setForm sForm = new setForm();
            sForm.ShowDialog();
        }

        private void button7_Click(object sender, EventArgs e)
        {

        }

        private void button5_Click(object sender, EventArgs e)
        {
        }

        /// <summary>
        /// Removes from results every row whose C2 contains the label of an unchecked ceramList
        /// entry, then shows what is left in the grid of the selected tab. The searches call it
        /// right after Find or FindOne, and the deletions stay in the table for the filter and the
        /// exports.
        /// </summary>
        public void CeramQuery()
        {
            // listBox is shared with the searches' exclusion terms; clearing it here is why the
            // searches rebuild it before each run.
            listBox.Items.Clear();
            for (int i = 0; i < ceramList.Items.Count; i++)
            {
                // As with excludelist, any state but Checked means the entry is removed.
                if (ceramList.GetItemCheckState(i).ToString() != "Checked")
                {
                    listBox.Items.Add(ceramList.Items[i].ToString());
                }
            }

            // database connection
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            SqlCeCommand cmd = new SqlCeCommand();
            cmd.Connection = cnn;

            // With every entry checked nothing is deleted and neither grid is rebound, so the
            // search's own table stays displayed.
            if (listBox.Items.Count > 0)
            {
                if (listBox.Items.Count == 1)
                {
                    string odd1 = listBox.Items[0].ToString();
                    // Only C2 of the results table is tested, whatever tables the search used:
                    // unchecking "/17:" gives "%/17:%" and deletes every row whose C2 contains
                    // "/17:".
                    cmd.CommandText = "DELETE FROM results WHERE C2 LIKE @odd1";
                    cmd.Parameters.Add("@odd1", SqlDbType.NVarChar).Value = "%" + odd1 + "%";
                }

                // ceramList has five entries, so one branch exists for each count from 1 to 5,
                // each joining its patterns with OR.
                if (listBox.Items.Count == 2)
                {
                    string odd1 = listBox.Items[0].ToString();
                    string odd2 = listBox.Items[1].ToString();
                    cmd.CommandText = "DELETE FROM results WHERE C2 LIKE @odd1 OR  C2 LIKE @odd2";
                    cmd.Parameters.Add("@odd1", SqlDbType.NVarChar).Value = "%" + odd1 + "%";
                    cmd.Parameters.Add("@odd2", SqlDbType.NVarChar).Value = "%" + odd2 + "%";
                }

                if (listBox.Items.Count == 3)
                {
                    string odd1 = listBox.Items[0].ToString();
                    string odd2 = listBox.Items[1].ToString();
                    string odd3 = listBox.Items[2].ToString();
                    cmd.CommandText = "DELETE FROM results WHERE C2 LIKE @odd1 OR C2 LIKE @odd2 OR C2 LIKE @odd3";
                    cmd.Parameters.Add("@odd1", SqlDbType.NVarChar).Value = "%" + odd1 + "%";
                    cmd.Parameters.Add("@odd2", SqlDbType.NVarChar).Value = "%" + odd2 + "%";
                    cmd.Parameters.Add("@odd3", SqlDbType.NVarChar).Value = "%" + odd3 + "%";
                }

                if (listBox.Items.Count == 4)
                {
                    string odd1 = listBox.Items[0].ToString();
                    string odd2 = listBox.Items[1].ToString();
                    string odd3 = listBox.Items[2].ToString();
                    string odd4 = listBox.Items[3].ToString();
                    cmd.CommandText = "DELETE FROM results WHERE C2 LIKE @odd1 OR C2 LIKE @odd2 OR C2 LIKE @odd3  OR C2 LIKE @odd4";
                    cmd.Parameters.Add("@odd1", SqlDbType.NVarChar).Value = "%" + odd1 + "%";
                    cmd.Parameters.Add("@odd2", SqlDbType.NVarChar).Value = "%" + odd2 + "%";
                    cmd.Parameters.Add("@odd3", SqlDbType.NVarChar).Value = "%" + odd3 + "%";
                    cmd.Parameters.Add("@odd4", SqlDbType.NVarChar).Value = "%" + odd4 + "%";
                }

                if (listBox.Items.Count == 5)
                {
                    string odd1 = listBox.Items[0].ToString();
                    string odd2 = listBox.Items[1].ToString();
                    string odd3 = listBox.Items[2].ToString();
                    string odd4 = listBox.Items[3].ToString();
                    string odd5 = listBox.Items[4].ToString();
                    cmd.CommandText = "DELETE FROM results WHERE C2 LIKE @odd1 OR C2 LIKE @odd2 OR C2 LIKE @odd3 OR C2 LIKE @odd4 OR C2 LIKE @odd5";
                    cmd.Parameters.Add("@odd1", SqlDbType.NVarChar).Value = "%" + odd1 + "%";
                    cmd.Parameters.Add("@odd2", SqlDbType.NVarChar).Value = "%" + odd2 + "%";
                    cmd.Parameters.Add("@odd3", SqlDbType.NVarChar).Value = "%" + odd3 + "%";
                    cmd.Parameters.Add("@odd4", SqlDbType.NVarChar).Value = "%" + odd4 + "%";
                    cmd.Parameters.Add("@odd5", SqlDbType.NVarChar).Value = "%" + odd5 + "%";
                }

                // Deletes the matching rows permanently from results, so FilterResults and
                // SaveResults later see the reduced set.
                cmd.ExecuteNonQuery();

                DataTable table = new DataTable();
                // The re-read returns C1 to C5 with wantedmass, mass and diff first, the same
                // layout the callers label afterwards.
                SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, diff, C1, C2, C3, C4, C5 FROM results", cnn);
                SqlCeDataAdapter adapter = new SqlCeDataAdapter();
                adapter.SelectCommand = queryCommand;
                queryCommand.ExecuteNonQuery();

                adapter.Fill(table);
                // Any tab but Individual search and Search leaves both grids unchanged.
                if (masstab.SelectedTab == inditab)
                {
                    firstGridView.DataSource = table;
                    // firstGridView does not allow adding rows, so its RowCount is the number of
                    // remaining results.
                    individualnumbox.Text = System.Convert.ToString(firstGridView.RowCount);
                }
                if (masstab.SelectedTab == grouptab)
                {
                    ResultGrid.DataSource = table;
                    // ResultGrid also disallows adding rows, so the count equals the rows left
                    // after deletion.
                    numBox.Text = System.Convert.ToString(ResultGrid.RowCount);
                }
            }
            cnn.Close();



        }

        /// <summary>
        /// Load search list button: asks for a semicolon-separated file and imports it into the
        /// wanted table, which feeds both the search grid and the Unmatched ions tab.
        /// </summary>
        private void button1_Click_1(object sender, EventArgs e)
        {
            // Set before the dialog opens, so it stays true even if the dialog is cancelled, and
            // the imports below also rebuild wanted_compare.
            IsReference = true;

            // openfiledialog for database file 
            string strFilePath = "";
            openD.InitialDirectory = Directory.GetCurrentDirectory();
            openD.Title = "Open reference file";
            openD.CheckFileExists = true;
            openD.CheckPathExists = true;
            openD.Title = "Select a reference CSV file";
            openD.DefaultExt = "*.csv";
            openD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
            openD.FilterIndex = 1;
            openD.RestoreDirectory = false;
            openD.ReadOnlyChecked = true;
            // Shows the read-only check box in the dialog, ticked by default.
            openD.ShowReadOnly = true;

            if (openD.ShowDialog() == DialogResult.OK)
            {
                strFilePath = openD.FileName;
            }
            // A cancelled dialog leaves the path empty and nothing is imported.
            if (strFilePath == string.Empty) return;

            // The second call empties and re-imports the same file, so wanted ends with a single
            // copy; the two calls only differ in the grid and count box they fill.
            ImportCSV(strFilePath, SearchGrid, "wanted", searchcount);
            ImportCSV(strFilePath, nomassGridView2, "wanted", searchnumBox);
            // Remembered so that SaveResults and SaveNoResults open their dialogs in the search
            // list's folder.
            DialogPath = Path.GetDirectoryName(strFilePath);
        }

        private void button3_Click(object sender, EventArgs e)
        {
            // The Exit button empties the working tables before ending the application.
            CleanUp();
            Application.Exit();

        }

        /// <summary>
        /// Load database menu item: replaces the masses table, the reference list every search
        /// reads, with the chosen file; if IsReference is already true, wanted_compare is rebuilt
        /// as well.
        /// </summary>
        private void loadDatabaseToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // openfiledialog for database file 
            string strFilePath = "";
            openD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
            openD.FileName = "*.csv";
            openD.InitialDirectory = System.IO.Directory.GetCurrentDirectory();
            openD.Title = "Select a database CSV file";

            if (openD.ShowDialog() == DialogResult.OK)
            {
                strFilePath = openD.FileName;
            }

            if (strFilePath == string.Empty) return;

            ImportCSV(strFilePath, csvgrid, "masses", masscountBox);

        }

        private void masstab_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Load reference list menu item: imports into wanted and refreshes only SearchGrid and its
        /// count; it leaves IsReference, nomassGridView2 and DialogPath unchanged.
        /// </summary>
        private void openCSVToolStripMenuItem_Click(object sender, EventArgs e)
        {
            string strFilePath = "";
            openD.Filter = "CSV files (*.csv)|*.csv|All files (*.*)|*.*";
            openD.InitialDirectory = System.IO.Directory.GetCurrentDirectory();
            openD.Title = "Select a reference CSV file";
            openD.FileName = "*.csv";

            if (openD.ShowDialog() == DialogResult.OK)
            {
                strFilePath = openD.FileName;
            }

            if (strFilePath == string.Empty) return;

            ImportCSV(strFilePath, SearchGrid, "wanted", searchcount);
        }

        private void programInfoToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // Shows a fixed program information message box.
            MessageBox.Show("GSL-Finder-MS, Northfield Lab, 2013", "Program info");
        }

        private void SearchGrid_Click_1(object sender, EventArgs e)
        {
            if (filtercheck.Checked)
            {
                // Needs a selected cell; an empty value skips the filter.
                string sendmass = SearchGrid.SelectedCells[0].Value.ToString();
                if (sendmass != "")
                {
                    FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
                }
            }
        }

        private void SearchGrid_CellClick(object sender, DataGridViewCellEventArgs e)
        {
            // Copies the clicked cell's value into the hidden mass box.
            massbox.Text = SearchGrid.SelectedCells[0].Value.ToString();
        }

        /// <summary>
        /// Individual search without the ceramide step and without renaming the grid headers.
        /// </summary>
        private void button4_Click(object sender, EventArgs e)
        {
            // clear grid at each search click
            firstGridView.DataSource = null;

            if (massBox1.Text.Length != 0)
            {
                // individual mass find function
                FindOne(massBox1, tolBox2, firstGridView, individualnumbox, notext, "masses", "results", "noresults");

                // Plays the system exclamation sound once the search returns.
                SystemSounds.Exclamation.Play();
            }
        }

        private void filtercheck_CheckedChanged_1(object sender, EventArgs e)
        {
            // Only filters when the search list has rows, since FilterResults reads the first
            // selected cell of SearchGrid.
            if (SearchGrid.RowCount != 0)
            {
                FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
            }
        }

        private void button16_Click(object sender, EventArgs e)
        {
            // Exports the whole results table.
            SaveResults("results");
        }

        private void button21_Click(object sender, EventArgs e)
        {
            firstGridView.DataSource = null;
        }

        private void button18_Click(object sender, EventArgs e)
        {
            SaveResults("results");
        }

        private void button16_Click_1(object sender, EventArgs e)
        {
            ResultGrid.DataSource = null;
        }

        private void button17_Click(object sender, EventArgs e)
        {
            // Exports the second_results table.
            SaveResults("second_results");
        }

        private void button24_Click(object sender, EventArgs e)
        {
            // Exports second_results rows within the Individual search mass window.
            SaveQuery("second_results");
        }

        private void button22_Click(object sender, EventArgs e)
        {
            SaveQuery("results");
        }

        private void button19_Click(object sender, EventArgs e)
        {
            // Exports the noresults table.
            SaveNoResults("noresults");
        }

        private void button20_Click(object sender, EventArgs e)
        {
            // Exports the second_noresults table.
            SaveNoResults("second_noresults");
        }

        private void button11_Click(object sender, EventArgs e)
        {
            nomassGrid2.DataSource = null;
        }

        private void button13_Click(object sender, EventArgs e)
        {
            SaveQuery("results");
        }

        private void excludelist_MouseUp(object sender, MouseEventArgs e)
        {
        }

        private void comparelist_SelectedIndexChanged(object sender, EventArgs e)
        {

        }

        /// <summary>
        /// Search button of the Individual search tab: runs FindOne on massBox1 and tolBox2, then
        /// CeramQuery, then labels the first three columns. Non-numeric text in either box makes
        /// FindOne throw.
        /// </summary>
        private void button4_Click_1(object sender, EventArgs e)
        {
            // clear grid at each search click
            firstGridView.DataSource = null;

            if (massBox1.Text.Length != 0)
            {
                // individual mass find function
                FindOne(massBox1, tolBox2, firstGridView, individualnumbox, notext, "masses", "results", "noresults");

                // further filtering of single ion results with ceram list check
                CeramQuery();

                // set headers for resulting grid
                firstGridView.Columns[0].HeaderText = "Theoretical mass";
                // Headers are set after CeramQuery because, with this tab selected, CeramQuery may
                // rebind firstGridView to a new table, which regenerates the columns and their
                // headers.
                firstGridView.Columns[1].HeaderText = "Experimental mass ";
                firstGridView.Columns[2].HeaderText = "Difference";

                // alert sound at the end of search 
                SystemSounds.Exclamation.Play();
            }
        }

        /// <summary>
        /// Search button of the Search tab: runs Find over SearchGrid with the tolerance in tolbox,
        /// applies the ceramide step, labels the result grid, then fills both grids of the
        /// Unmatched ions tab.
        /// </summary>
        private void searchbutton_Click_1(object sender, EventArgs e)
        {
            // With no search list loaded, a warning is shown, but the header and label updates at
            // the end still run on whatever ResultGrid already holds.
            if (SearchGrid.Rows.Count != 0)
            {
                // clear grid during each search
                ResultGrid.DataSource = null;

                // find by grid function
                Find(SearchGrid, tolbox, ResultGrid, NoMassGridView, numBox, notext, "masses", "results", "noresults");

                // further filtering of single ion results with ceram list check
                CeramQuery();

                // set headers for resulting grid
                ResultGrid.Columns[0].HeaderText = "Theoretical mass";
                // Set after CeramQuery for the same reason as on the Individual search tab: a
                // rebinding of ResultGrid would replace these headers.
                ResultGrid.Columns[1].HeaderText = "Experimental mass ";
                ResultGrid.Columns[2].HeaderText = "Difference";

                // alert sound at the end of search 
                SystemSounds.Exclamation.Play();
  
                // get wanted masses list for unmatched ions and filter grid from them (wanted_ion_not_found)
                // select query dio
                SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
                cnn.Open();

                SqlCeCommand wantedCmd = new SqlCeCommand();
                wantedCmd.Connection = cnn;
                // The query has no filter, so this grid lists every mass of the loaded search
                // list.
                wantedCmd.CommandText = "SELECT mass FROM wanted ORDER BY Wantedmass ASC";
                wantedCmd.ExecuteNonQuery();
                SqlCeDataAdapter wantedAdapter = new SqlCeDataAdapter();
                wantedAdapter.SelectCommand = wantedCmd;
                DataTable wantedData = new DataTable();
                wantedAdapter.Fill(wantedData);

                // display masses from wanted list that are not found in search
                nomassGridView2.DataSource = wantedData;
                // nomassGridView2 does not allow adding rows, so its RowCount is the list length.
                searchnumBox.Text = System.Convert.ToString(nomassGridView2.RowCount);

                SqlCeCommand noresultsCmd = new SqlCeCommand();
                noresultsCmd.Connection = cnn;
                // Reads every search mass that Find recorded as unmatched, in ascending order.
                noresultsCmd.CommandText = "SELECT wantedmass FROM noresults ORDER BY Wantedmass ASC";
                noresultsCmd.ExecuteNonQuery();
                SqlCeDataAdapter noresultsAdapter = new SqlCeDataAdapter();
                noresultsAdapter.SelectCommand = noresultsCmd;
                DataTable noresultsData = new DataTable();
                noresultsAdapter.Fill(noresultsData);
                cnn.Close();

                // display unmatched ions in separate tab
                nomassGrid2.DataSource = noresultsData;
                // Guarded because an empty result still has one column here, but a grid with no
                // bound table has none and indexing column 0 would throw.
                if (nomassGrid2.ColumnCount > 0)
                {
                    nomassGrid2.Columns[0].HeaderText = "";
                }
                // Written from the grid's row count, which for this grid equals the number of
                // unmatched masses.
                textBox1.Text = System.Convert.ToString(nomassGrid2.RowCount);
                // Sorts by column 0, the wanted mass, ascending, so the hits of each search mass
                // appear together.
                ResultGrid.Sort(ResultGrid.Columns[0], System.ComponentModel.ListSortDirection.Ascending);
            }
            else
            {
                MessageBox.Show("No parameters. Please load parameter list.", "Warning !");
            }


            // for clarity, results displayed only for 3 first columns, others are skipped
            if (ResultGrid.RowCount != 0)
            {
                // Columns after index 2 keep their data but get blank headers, so only the three
                // mass columns are labelled.
                for (int i = 0; i < ResultGrid.Columns.Count; i++)
                {
                    if (i > 2)
                    {
                        ResultGrid.Columns[i].HeaderText = "   ";
                    }
                }

                // Sorted again here because this block also runs when no search was made.
                ResultGrid.Sort(ResultGrid.Columns[0], System.ComponentModel.ListSortDirection.Ascending);
            }

            // display for unmatched ions
            if (NoMassGridView.RowCount != 0)
            {
                // NoMassGridView was bound by Find to the no-result table, so its row count is the
                // number of unmatched search masses.
                notfoundlabel.Text = "Number of unmatched ions: " + NoMassGridView.RowCount;
            }
            else
            {
                notfoundlabel.Text = "...";
            }
        }

        private void button5_Click_1(object sender, EventArgs e)
        {

        }

        private void saveMenuItem_Click(object sender, EventArgs e)
        {

        }

        private void button18_Click_1(object sender, EventArgs e)
        {
            // Save button of the Search tab: exports the whole results table.
            SaveResults("results");
        }

        private void button16_Click_2(object sender, EventArgs e)
        {
            // Clear button of the Search tab: unbinds the grid only, the results table keeps its
            // rows.
            ResultGrid.DataSource = null;
        }

        private void button22_Click_1(object sender, EventArgs e)
        {
            // Save button of the Individual search tab: exports the result rows within the current
            // mass window.
            SaveQuery("results");
        }

        private void button21_Click_1(object sender, EventArgs e)
        {
            // Clear button of the Individual search tab: unbinds the grid, leaving the database
            // unchanged.
            firstGridView.DataSource = null;
        }

        private void button19_Click_1(object sender, EventArgs e)
        {
            // Save button of the Unmatched ions tab.
            SaveNoResults("noresults");
        }

        private void button11_Click_1(object sender, EventArgs e)
        {
            // Clear button of the Unmatched ions tab: unbinds the grid without touching noresults.
            nomassGrid2.DataSource = null;
        }

        private void ResultGrid_CellContentClick(object sender, DataGridViewCellEventArgs e)
        {

        }

        /// <summary>
        /// Hidden test button: binds ResultGrid to the current results rows without the diff
        /// column.
        /// </summary>
        private void button2_Click_1(object sender, EventArgs e)
        {
            // connection to database
            SqlCeConnection cnn = new SqlCeConnection("Data Source = mass_baza.sdf; Persist Security Info=False");
            cnn.Open();

            // show results in resultgrid
            DataTable table = new DataTable();
            SqlCeCommand queryCommand = new SqlCeCommand("SELECT wantedmass, mass, C1, C2, C3, C4, C5 from results", cnn);
            SqlCeDataAdapter adapter = new SqlCeDataAdapter();
            adapter.SelectCommand = queryCommand;
            queryCommand.ExecuteNonQuery();
            adapter.Fill(table);
            ResultGrid.DataSource = table;
        }

        /// <summary>
        /// CheckBox toggles its Checked state before raising Click, so FilterResults sees the new
        /// state: checked narrows the view, unchecked restores all rows.
        /// </summary>
        private void filtercheck_Click(object sender, EventArgs e)
        {
            if (SearchGrid.RowCount != 0)
            {
                FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
            }
        }

        private void SearchGrid_CellClick_1(object sender, DataGridViewCellEventArgs e)
        {
            // Keeps the hidden mass box in step with the clicked search mass before filtering.
            massbox.Text = SearchGrid.SelectedCells[0].Value.ToString();
            if (SearchGrid.RowCount != 0)
            {
                // With filtering off this still rebinds ResultGrid to the full results table.
                FilterResults(filtercheck, SearchGrid, ResultGrid, "results", tolbox);
            }
        }

        private void button5_Click_2(object sender, EventArgs e)
        {
            // Hidden button that runs the ceramide deletion on the current results table.
            CeramQuery();
        }
    }
}
