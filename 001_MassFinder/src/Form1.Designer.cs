namespace MassFinder
{
    partial class Form1
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle1 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle2 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle6 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle7 = new System.Windows.Forms.DataGridViewCellStyle();
            System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle8 = new System.Windows.Forms.DataGridViewCellStyle();
            this.openD = new System.Windows.Forms.OpenFileDialog();
            this.status = new System.Windows.Forms.StatusStrip();
            this.panel4 = new System.Windows.Forms.Panel();
            this.masstab = new System.Windows.Forms.TabControl();
            this.grouptab = new System.Windows.Forms.TabPage();
            this.panel23 = new System.Windows.Forms.Panel();
            this.panel34 = new System.Windows.Forms.Panel();
            this.ResultGrid = new System.Windows.Forms.DataGridView();
            this.NoMassGridView = new System.Windows.Forms.DataGridView();
            this.csvgrid = new System.Windows.Forms.DataGridView();
            this.CompareGrid = new System.Windows.Forms.DataGridView();
            this.notext = new System.Windows.Forms.TextBox();
            this.panel33 = new System.Windows.Forms.Panel();
            this.panel47 = new System.Windows.Forms.Panel();
            this.notfoundlabel = new System.Windows.Forms.Label();
            this.panel13 = new System.Windows.Forms.Panel();
            this.numBox = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.panel5 = new System.Windows.Forms.Panel();
            this.panel49 = new System.Windows.Forms.Panel();
            this.button16 = new System.Windows.Forms.Button();
            this.button18 = new System.Windows.Forms.Button();
            this.label13 = new System.Windows.Forms.Label();
            this.masscountBox = new System.Windows.Forms.TextBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.panel11 = new System.Windows.Forms.Panel();
            this.SearchGrid = new System.Windows.Forms.DataGridView();
            this.panel10 = new System.Windows.Forms.Panel();
            this.label1 = new System.Windows.Forms.Label();
            this.filtercheck = new System.Windows.Forms.CheckBox();
            this.massbox = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.panel9 = new System.Windows.Forms.Panel();
            this.searchcount = new System.Windows.Forms.TextBox();
            this.label7 = new System.Windows.Forms.Label();
            this.panel30 = new System.Windows.Forms.Panel();
            this.label2 = new System.Windows.Forms.Label();
            this.searchbutton = new System.Windows.Forms.Button();
            this.tolbox = new System.Windows.Forms.TextBox();
            this.tabPage5 = new System.Windows.Forms.TabPage();
            this.panel35 = new System.Windows.Forms.Panel();
            this.panel37 = new System.Windows.Forms.Panel();
            this.panel44 = new System.Windows.Forms.Panel();
            this.nomassGrid2 = new System.Windows.Forms.DataGridView();
            this.panel41 = new System.Windows.Forms.Panel();
            this.textBox1 = new System.Windows.Forms.TextBox();
            this.label18 = new System.Windows.Forms.Label();
            this.panel38 = new System.Windows.Forms.Panel();
            this.panel50 = new System.Windows.Forms.Panel();
            this.button11 = new System.Windows.Forms.Button();
            this.button19 = new System.Windows.Forms.Button();
            this.label16 = new System.Windows.Forms.Label();
            this.splitter2 = new System.Windows.Forms.Splitter();
            this.panel20 = new System.Windows.Forms.Panel();
            this.panel43 = new System.Windows.Forms.Panel();
            this.nomassGridView2 = new System.Windows.Forms.DataGridView();
            this.panel40 = new System.Windows.Forms.Panel();
            this.label19 = new System.Windows.Forms.Label();
            this.searchnumBox = new System.Windows.Forms.TextBox();
            this.panel19 = new System.Windows.Forms.Panel();
            this.label15 = new System.Windows.Forms.Label();
            this.inditab = new System.Windows.Forms.TabPage();
            this.panel25 = new System.Windows.Forms.Panel();
            this.panel6 = new System.Windows.Forms.Panel();
            this.label6 = new System.Windows.Forms.Label();
            this.panel8 = new System.Windows.Forms.Panel();
            this.individualnumbox = new System.Windows.Forms.TextBox();
            this.label8 = new System.Windows.Forms.Label();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.panel28 = new System.Windows.Forms.Panel();
            this.panel31 = new System.Windows.Forms.Panel();
            this.firstGridView = new System.Windows.Forms.DataGridView();
            this.panel12 = new System.Windows.Forms.Panel();
            this.panel52 = new System.Windows.Forms.Panel();
            this.button21 = new System.Windows.Forms.Button();
            this.button22 = new System.Windows.Forms.Button();
            this.label5 = new System.Windows.Forms.Label();
            this.panel26 = new System.Windows.Forms.Panel();
            this.button4 = new System.Windows.Forms.Button();
            this.massBox1 = new System.Windows.Forms.TextBox();
            this.label10 = new System.Windows.Forms.Label();
            this.tolBox2 = new System.Windows.Forms.TextBox();
            this.label11 = new System.Windows.Forms.Label();
            this.panel2 = new System.Windows.Forms.Panel();
            this.button5 = new System.Windows.Forms.Button();
            this.ceramList = new System.Windows.Forms.CheckedListBox();
            this.button2 = new System.Windows.Forms.Button();
            this.list1 = new System.Windows.Forms.ListBox();
            this.panel16 = new System.Windows.Forms.Panel();
            this.button1 = new System.Windows.Forms.Button();
            this.button3 = new System.Windows.Forms.Button();
            this.excludelist = new System.Windows.Forms.CheckedListBox();
            this.listBox = new System.Windows.Forms.ListBox();
            this.panel3 = new System.Windows.Forms.Panel();
            this.reporttext = new System.Windows.Forms.RichTextBox();
            this.saveD = new System.Windows.Forms.SaveFileDialog();
            this.timer = new System.Windows.Forms.Timer(this.components);
            this.menuStrip1 = new System.Windows.Forms.MenuStrip();
            this.fileToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.openCSVToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.loadDatabaseToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.exitToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.vIewToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.programInfoToolStripMenuItem = new System.Windows.Forms.ToolStripMenuItem();
            this.panel21 = new System.Windows.Forms.Panel();
            this.panel22 = new System.Windows.Forms.Panel();
            this.bazaDataSet = new MassFinder.bazaDataSet();
            this.bazaDataSetBindingSource = new System.Windows.Forms.BindingSource(this.components);
            this.label9 = new System.Windows.Forms.Label();
            this.panel4.SuspendLayout();
            this.masstab.SuspendLayout();
            this.grouptab.SuspendLayout();
            this.panel23.SuspendLayout();
            this.panel34.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ResultGrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.NoMassGridView)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.csvgrid)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.CompareGrid)).BeginInit();
            this.panel33.SuspendLayout();
            this.panel47.SuspendLayout();
            this.panel13.SuspendLayout();
            this.panel5.SuspendLayout();
            this.panel49.SuspendLayout();
            this.panel1.SuspendLayout();
            this.panel11.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.SearchGrid)).BeginInit();
            this.panel10.SuspendLayout();
            this.panel9.SuspendLayout();
            this.panel30.SuspendLayout();
            this.tabPage5.SuspendLayout();
            this.panel35.SuspendLayout();
            this.panel37.SuspendLayout();
            this.panel44.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nomassGrid2)).BeginInit();
            this.panel41.SuspendLayout();
            this.panel38.SuspendLayout();
            this.panel50.SuspendLayout();
            this.panel20.SuspendLayout();
            this.panel43.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.nomassGridView2)).BeginInit();
            this.panel40.SuspendLayout();
            this.panel19.SuspendLayout();
            this.inditab.SuspendLayout();
            this.panel25.SuspendLayout();
            this.panel6.SuspendLayout();
            this.panel8.SuspendLayout();
            this.panel28.SuspendLayout();
            this.panel31.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.firstGridView)).BeginInit();
            this.panel12.SuspendLayout();
            this.panel52.SuspendLayout();
            this.panel26.SuspendLayout();
            this.panel2.SuspendLayout();
            this.panel16.SuspendLayout();
            this.panel3.SuspendLayout();
            this.menuStrip1.SuspendLayout();
            this.panel21.SuspendLayout();
            this.panel22.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.bazaDataSet)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.bazaDataSetBindingSource)).BeginInit();
            this.SuspendLayout();
            // 
            // openD
            // 
            this.openD.FileName = "openFileDialog1";
            // 
            // status
            // 
            this.status.Location = new System.Drawing.Point(0, 637);
            this.status.Name = "status";
            this.status.Size = new System.Drawing.Size(917, 22);
            this.status.TabIndex = 19;
            this.status.Text = "statusStrip1";
            // 
            // panel4
            // 
            this.panel4.Controls.Add(this.masstab);
            this.panel4.Controls.Add(this.panel2);
            this.panel4.Controls.Add(this.panel3);
            this.panel4.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel4.Location = new System.Drawing.Point(0, 0);
            this.panel4.Name = "panel4";
            this.panel4.Size = new System.Drawing.Size(917, 613);
            this.panel4.TabIndex = 35;
            // 
            // masstab
            // 
            this.masstab.Controls.Add(this.grouptab);
            this.masstab.Controls.Add(this.tabPage5);
            this.masstab.Controls.Add(this.inditab);
            this.masstab.Dock = System.Windows.Forms.DockStyle.Fill;
            this.masstab.Location = new System.Drawing.Point(0, 79);
            this.masstab.Name = "masstab";
            this.masstab.SelectedIndex = 0;
            this.masstab.Size = new System.Drawing.Size(917, 478);
            this.masstab.TabIndex = 38;
            // 
            // grouptab
            // 
            this.grouptab.Controls.Add(this.panel23);
            this.grouptab.Controls.Add(this.panel1);
            this.grouptab.Controls.Add(this.panel30);
            this.grouptab.Location = new System.Drawing.Point(4, 22);
            this.grouptab.Name = "grouptab";
            this.grouptab.Padding = new System.Windows.Forms.Padding(3);
            this.grouptab.Size = new System.Drawing.Size(909, 452);
            this.grouptab.TabIndex = 5;
            this.grouptab.Text = "Search";
            this.grouptab.UseVisualStyleBackColor = true;
            // 
            // panel23
            // 
            this.panel23.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel23.Controls.Add(this.panel34);
            this.panel23.Controls.Add(this.panel33);
            this.panel23.Controls.Add(this.panel5);
            this.panel23.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel23.Location = new System.Drawing.Point(230, 39);
            this.panel23.Name = "panel23";
            this.panel23.Size = new System.Drawing.Size(676, 410);
            this.panel23.TabIndex = 35;
            // 
            // panel34
            // 
            this.panel34.Controls.Add(this.ResultGrid);
            this.panel34.Controls.Add(this.NoMassGridView);
            this.panel34.Controls.Add(this.csvgrid);
            this.panel34.Controls.Add(this.CompareGrid);
            this.panel34.Controls.Add(this.notext);
            this.panel34.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel34.Location = new System.Drawing.Point(0, 36);
            this.panel34.Name = "panel34";
            this.panel34.Size = new System.Drawing.Size(672, 337);
            this.panel34.TabIndex = 36;
            // 
            // ResultGrid
            // 
            this.ResultGrid.AllowUserToAddRows = false;
            dataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.ResultGrid.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle1;
            this.ResultGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells;
            this.ResultGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.ResultGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.ResultGrid.Location = new System.Drawing.Point(0, 0);
            this.ResultGrid.Name = "ResultGrid";
            this.ResultGrid.Size = new System.Drawing.Size(672, 337);
            this.ResultGrid.TabIndex = 40;
            // 
            // NoMassGridView
            // 
            this.NoMassGridView.AllowUserToAddRows = false;
            this.NoMassGridView.AllowUserToDeleteRows = false;
            dataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.NoMassGridView.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle2;
            this.NoMassGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells;
            this.NoMassGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.NoMassGridView.Location = new System.Drawing.Point(125, 8);
            this.NoMassGridView.Name = "NoMassGridView";
            this.NoMassGridView.Size = new System.Drawing.Size(599, 337);
            this.NoMassGridView.TabIndex = 38;
            this.NoMassGridView.Visible = false;
            // 
            // csvgrid
            // 
            this.csvgrid.AllowUserToAddRows = false;
            this.csvgrid.AllowUserToOrderColumns = true;
            dataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.csvgrid.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle3;
            this.csvgrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells;
            this.csvgrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.csvgrid.Location = new System.Drawing.Point(75, 64);
            this.csvgrid.Name = "csvgrid";
            this.csvgrid.Size = new System.Drawing.Size(449, 208);
            this.csvgrid.TabIndex = 17;
            this.csvgrid.Visible = false;
            // 
            // CompareGrid
            // 
            this.CompareGrid.AllowUserToAddRows = false;
            this.CompareGrid.AllowUserToDeleteRows = false;
            dataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.CompareGrid.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle4;
            this.CompareGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells;
            this.CompareGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.CompareGrid.Location = new System.Drawing.Point(159, 137);
            this.CompareGrid.Name = "CompareGrid";
            this.CompareGrid.Size = new System.Drawing.Size(599, 337);
            this.CompareGrid.TabIndex = 39;
            this.CompareGrid.Visible = false;
            // 
            // notext
            // 
            this.notext.Location = new System.Drawing.Point(265, 158);
            this.notext.Name = "notext";
            this.notext.Size = new System.Drawing.Size(69, 20);
            this.notext.TabIndex = 28;
            this.notext.Visible = false;
            // 
            // panel33
            // 
            this.panel33.BackColor = System.Drawing.SystemColors.Control;
            this.panel33.Controls.Add(this.panel47);
            this.panel33.Controls.Add(this.panel13);
            this.panel33.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel33.Location = new System.Drawing.Point(0, 373);
            this.panel33.Name = "panel33";
            this.panel33.Size = new System.Drawing.Size(672, 33);
            this.panel33.TabIndex = 35;
            // 
            // panel47
            // 
            this.panel47.Controls.Add(this.notfoundlabel);
            this.panel47.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel47.Location = new System.Drawing.Point(0, 0);
            this.panel47.Name = "panel47";
            this.panel47.Size = new System.Drawing.Size(262, 33);
            this.panel47.TabIndex = 10;
            // 
            // notfoundlabel
            // 
            this.notfoundlabel.AutoSize = true;
            this.notfoundlabel.ForeColor = System.Drawing.Color.Red;
            this.notfoundlabel.Location = new System.Drawing.Point(18, 10);
            this.notfoundlabel.Name = "notfoundlabel";
            this.notfoundlabel.Size = new System.Drawing.Size(16, 13);
            this.notfoundlabel.TabIndex = 0;
            this.notfoundlabel.Text = "...";
            // 
            // panel13
            // 
            this.panel13.Controls.Add(this.numBox);
            this.panel13.Controls.Add(this.label4);
            this.panel13.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel13.Location = new System.Drawing.Point(448, 0);
            this.panel13.Name = "panel13";
            this.panel13.Size = new System.Drawing.Size(224, 33);
            this.panel13.TabIndex = 9;
            // 
            // numBox
            // 
            this.numBox.Location = new System.Drawing.Point(115, 8);
            this.numBox.Name = "numBox";
            this.numBox.Size = new System.Drawing.Size(100, 20);
            this.numBox.TabIndex = 4;
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.BackColor = System.Drawing.Color.Transparent;
            this.label4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label4.Location = new System.Drawing.Point(3, 11);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(106, 13);
            this.label4.TabIndex = 5;
            this.label4.Text = "Number of results";
            this.label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel5
            // 
            this.panel5.BackColor = System.Drawing.SystemColors.Control;
            this.panel5.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel5.BackgroundImage")));
            this.panel5.Controls.Add(this.panel49);
            this.panel5.Controls.Add(this.label13);
            this.panel5.Controls.Add(this.masscountBox);
            this.panel5.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel5.Location = new System.Drawing.Point(0, 0);
            this.panel5.Name = "panel5";
            this.panel5.Size = new System.Drawing.Size(672, 36);
            this.panel5.TabIndex = 34;
            // 
            // panel49
            // 
            this.panel49.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel49.Controls.Add(this.button16);
            this.panel49.Controls.Add(this.button18);
            this.panel49.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel49.Location = new System.Drawing.Point(536, 0);
            this.panel49.Name = "panel49";
            this.panel49.Size = new System.Drawing.Size(136, 36);
            this.panel49.TabIndex = 39;
            // 
            // button16
            // 
            this.button16.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button16.Location = new System.Drawing.Point(72, 6);
            this.button16.Name = "button16";
            this.button16.Size = new System.Drawing.Size(51, 23);
            this.button16.TabIndex = 36;
            this.button16.Text = "Clear";
            this.button16.UseVisualStyleBackColor = true;
            this.button16.Click += new System.EventHandler(this.button16_Click_2);
            // 
            // button18
            // 
            this.button18.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button18.Location = new System.Drawing.Point(17, 6);
            this.button18.Name = "button18";
            this.button18.Size = new System.Drawing.Size(51, 23);
            this.button18.TabIndex = 35;
            this.button18.Text = "Save";
            this.button18.UseCompatibleTextRendering = true;
            this.button18.UseVisualStyleBackColor = true;
            this.button18.Click += new System.EventHandler(this.button18_Click_1);
            // 
            // label13
            // 
            this.label13.AutoSize = true;
            this.label13.BackColor = System.Drawing.Color.Transparent;
            this.label13.CausesValidation = false;
            this.label13.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label13.Location = new System.Drawing.Point(11, 11);
            this.label13.Name = "label13";
            this.label13.Size = new System.Drawing.Size(88, 13);
            this.label13.TabIndex = 10;
            this.label13.Text = "Search results";
            // 
            // masscountBox
            // 
            this.masscountBox.Location = new System.Drawing.Point(357, 8);
            this.masscountBox.Name = "masscountBox";
            this.masscountBox.Size = new System.Drawing.Size(100, 20);
            this.masscountBox.TabIndex = 9;
            this.masscountBox.Visible = false;
            // 
            // panel1
            // 
            this.panel1.BackColor = System.Drawing.SystemColors.Control;
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel1.Controls.Add(this.panel11);
            this.panel1.Controls.Add(this.panel10);
            this.panel1.Controls.Add(this.panel9);
            this.panel1.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel1.Location = new System.Drawing.Point(3, 39);
            this.panel1.Name = "panel1";
            this.panel1.Size = new System.Drawing.Size(227, 410);
            this.panel1.TabIndex = 33;
            // 
            // panel11
            // 
            this.panel11.Controls.Add(this.SearchGrid);
            this.panel11.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel11.Location = new System.Drawing.Point(0, 36);
            this.panel11.Name = "panel11";
            this.panel11.Size = new System.Drawing.Size(223, 337);
            this.panel11.TabIndex = 34;
            // 
            // SearchGrid
            // 
            this.SearchGrid.AllowUserToAddRows = false;
            dataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.SearchGrid.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle5;
            this.SearchGrid.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.SearchGrid.Dock = System.Windows.Forms.DockStyle.Fill;
            this.SearchGrid.Location = new System.Drawing.Point(0, 0);
            this.SearchGrid.Name = "SearchGrid";
            this.SearchGrid.Size = new System.Drawing.Size(223, 337);
            this.SearchGrid.TabIndex = 21;
            this.SearchGrid.CellClick += new System.Windows.Forms.DataGridViewCellEventHandler(this.SearchGrid_CellClick_1);
            // 
            // panel10
            // 
            this.panel10.BackgroundImage = ((System.Drawing.Image)(resources.GetObject("panel10.BackgroundImage")));
            this.panel10.Controls.Add(this.label1);
            this.panel10.Controls.Add(this.filtercheck);
            this.panel10.Controls.Add(this.massbox);
            this.panel10.Controls.Add(this.label3);
            this.panel10.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel10.Location = new System.Drawing.Point(0, 0);
            this.panel10.Name = "panel10";
            this.panel10.Size = new System.Drawing.Size(223, 36);
            this.panel10.TabIndex = 33;
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.BackColor = System.Drawing.Color.Transparent;
            this.label1.CausesValidation = false;
            this.label1.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label1.Location = new System.Drawing.Point(10, 10);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(67, 13);
            this.label1.TabIndex = 7;
            this.label1.Text = "Search list";
            // 
            // filtercheck
            // 
            this.filtercheck.AutoSize = true;
            this.filtercheck.BackColor = System.Drawing.Color.Transparent;
            this.filtercheck.Location = new System.Drawing.Point(127, 10);
            this.filtercheck.Name = "filtercheck";
            this.filtercheck.Size = new System.Drawing.Size(81, 17);
            this.filtercheck.TabIndex = 31;
            this.filtercheck.Text = "Filter results";
            this.filtercheck.UseVisualStyleBackColor = false;
            this.filtercheck.Click += new System.EventHandler(this.filtercheck_Click);
            // 
            // massbox
            // 
            this.massbox.Location = new System.Drawing.Point(22, 95);
            this.massbox.Name = "massbox";
            this.massbox.Size = new System.Drawing.Size(100, 20);
            this.massbox.TabIndex = 5;
            this.massbox.Text = "810.682";
            this.massbox.Visible = false;
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.CausesValidation = false;
            this.label3.Location = new System.Drawing.Point(29, 79);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(70, 13);
            this.label3.TabIndex = 14;
            this.label3.Text = "Search value";
            this.label3.Visible = false;
            // 
            // panel9
            // 
            this.panel9.Controls.Add(this.searchcount);
            this.panel9.Controls.Add(this.label7);
            this.panel9.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel9.Location = new System.Drawing.Point(0, 373);
            this.panel9.Name = "panel9";
            this.panel9.Size = new System.Drawing.Size(223, 33);
            this.panel9.TabIndex = 32;
            // 
            // searchcount
            // 
            this.searchcount.Location = new System.Drawing.Point(138, 6);
            this.searchcount.Name = "searchcount";
            this.searchcount.Size = new System.Drawing.Size(69, 20);
            this.searchcount.TabIndex = 27;
            // 
            // label7
            // 
            this.label7.AutoSize = true;
            this.label7.Location = new System.Drawing.Point(54, 10);
            this.label7.Name = "label7";
            this.label7.Size = new System.Drawing.Size(78, 13);
            this.label7.TabIndex = 28;
            this.label7.Text = "Number of ions";
            this.label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel30
            // 
            this.panel30.BackColor = System.Drawing.SystemColors.Control;
            this.panel30.Controls.Add(this.label2);
            this.panel30.Controls.Add(this.searchbutton);
            this.panel30.Controls.Add(this.tolbox);
            this.panel30.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel30.Location = new System.Drawing.Point(3, 3);
            this.panel30.Name = "panel30";
            this.panel30.Size = new System.Drawing.Size(903, 36);
            this.panel30.TabIndex = 36;
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(5, 11);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(78, 13);
            this.label2.TabIndex = 8;
            this.label2.Text = "Tolerance (Da)";
            // 
            // searchbutton
            // 
            this.searchbutton.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.searchbutton.ForeColor = System.Drawing.Color.Maroon;
            this.searchbutton.Location = new System.Drawing.Point(204, 5);
            this.searchbutton.Name = "searchbutton";
            this.searchbutton.Size = new System.Drawing.Size(83, 25);
            this.searchbutton.TabIndex = 0;
            this.searchbutton.Text = "Search";
            this.searchbutton.UseVisualStyleBackColor = true;
            this.searchbutton.Click += new System.EventHandler(this.searchbutton_Click_1);
            // 
            // tolbox
            // 
            this.tolbox.Location = new System.Drawing.Point(90, 8);
            this.tolbox.Name = "tolbox";
            this.tolbox.Size = new System.Drawing.Size(100, 20);
            this.tolbox.TabIndex = 6;
            this.tolbox.Text = "0.5";
            // 
            // tabPage5
            // 
            this.tabPage5.BackColor = System.Drawing.SystemColors.Control;
            this.tabPage5.Controls.Add(this.panel35);
            this.tabPage5.Location = new System.Drawing.Point(4, 22);
            this.tabPage5.Name = "tabPage5";
            this.tabPage5.Padding = new System.Windows.Forms.Padding(3);
            this.tabPage5.Size = new System.Drawing.Size(909, 452);
            this.tabPage5.TabIndex = 4;
            this.tabPage5.Text = "Unmatched ions";
            // 
            // panel35
            // 
            this.panel35.Controls.Add(this.panel37);
            this.panel35.Controls.Add(this.panel20);
            this.panel35.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel35.Location = new System.Drawing.Point(3, 3);
            this.panel35.Name = "panel35";
            this.panel35.Size = new System.Drawing.Size(903, 446);
            this.panel35.TabIndex = 18;
            // 
            // panel37
            // 
            this.panel37.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel37.Controls.Add(this.panel44);
            this.panel37.Controls.Add(this.panel41);
            this.panel37.Controls.Add(this.panel38);
            this.panel37.Controls.Add(this.splitter2);
            this.panel37.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel37.Location = new System.Drawing.Point(232, 0);
            this.panel37.Name = "panel37";
            this.panel37.Size = new System.Drawing.Size(671, 446);
            this.panel37.TabIndex = 20;
            // 
            // panel44
            // 
            this.panel44.Controls.Add(this.nomassGrid2);
            this.panel44.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel44.Location = new System.Drawing.Point(3, 36);
            this.panel44.Name = "panel44";
            this.panel44.Size = new System.Drawing.Size(664, 370);
            this.panel44.TabIndex = 21;
            // 
            // nomassGrid2
            // 
            this.nomassGrid2.AllowUserToAddRows = false;
            dataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.nomassGrid2.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle6;
            this.nomassGrid2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.nomassGrid2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.nomassGrid2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.nomassGrid2.Location = new System.Drawing.Point(0, 0);
            this.nomassGrid2.Name = "nomassGrid2";
            this.nomassGrid2.Size = new System.Drawing.Size(664, 370);
            this.nomassGrid2.TabIndex = 16;
            // 
            // panel41
            // 
            this.panel41.Controls.Add(this.textBox1);
            this.panel41.Controls.Add(this.label18);
            this.panel41.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel41.Location = new System.Drawing.Point(3, 406);
            this.panel41.Name = "panel41";
            this.panel41.Size = new System.Drawing.Size(664, 36);
            this.panel41.TabIndex = 20;
            // 
            // textBox1
            // 
            this.textBox1.Location = new System.Drawing.Point(159, 8);
            this.textBox1.Name = "textBox1";
            this.textBox1.Size = new System.Drawing.Size(100, 20);
            this.textBox1.TabIndex = 8;
            // 
            // label18
            // 
            this.label18.AutoSize = true;
            this.label18.Location = new System.Drawing.Point(12, 11);
            this.label18.Name = "label18";
            this.label18.Size = new System.Drawing.Size(134, 13);
            this.label18.TabIndex = 9;
            this.label18.Text = "Number of unmatched ions";
            this.label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // panel38
            // 
            this.panel38.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel38.Controls.Add(this.panel50);
            this.panel38.Controls.Add(this.label16);
            this.panel38.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel38.Location = new System.Drawing.Point(3, 0);
            this.panel38.Name = "panel38";
            this.panel38.Size = new System.Drawing.Size(664, 36);
            this.panel38.TabIndex = 19;
            // 
            // panel50
            // 
            this.panel50.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel50.Controls.Add(this.button11);
            this.panel50.Controls.Add(this.button19);
            this.panel50.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel50.Location = new System.Drawing.Point(528, 0);
            this.panel50.Name = "panel50";
            this.panel50.Size = new System.Drawing.Size(136, 36);
            this.panel50.TabIndex = 38;
            // 
            // button11
            // 
            this.button11.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button11.Location = new System.Drawing.Point(72, 6);
            this.button11.Name = "button11";
            this.button11.Size = new System.Drawing.Size(51, 23);
            this.button11.TabIndex = 36;
            this.button11.Text = "Clear";
            this.button11.UseVisualStyleBackColor = true;
            this.button11.Click += new System.EventHandler(this.button11_Click_1);
            // 
            // button19
            // 
            this.button19.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button19.Location = new System.Drawing.Point(17, 6);
            this.button19.Name = "button19";
            this.button19.Size = new System.Drawing.Size(51, 23);
            this.button19.TabIndex = 35;
            this.button19.Text = "Save";
            this.button19.UseCompatibleTextRendering = true;
            this.button19.UseVisualStyleBackColor = true;
            this.button19.Click += new System.EventHandler(this.button19_Click_1);
            // 
            // label16
            // 
            this.label16.AutoSize = true;
            this.label16.BackColor = System.Drawing.Color.Transparent;
            this.label16.CausesValidation = false;
            this.label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
            this.label16.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label16.Location = new System.Drawing.Point(14, 11);
            this.label16.Name = "label16";
            this.label16.Size = new System.Drawing.Size(98, 13);
            this.label16.TabIndex = 9;
            this.label16.Text = "Unmatched ions";
            // 
            // splitter2
            // 
            this.splitter2.Location = new System.Drawing.Point(0, 0);
            this.splitter2.Name = "splitter2";
            this.splitter2.Size = new System.Drawing.Size(3, 442);
            this.splitter2.TabIndex = 17;
            this.splitter2.TabStop = false;
            // 
            // panel20
            // 
            this.panel20.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel20.Controls.Add(this.panel43);
            this.panel20.Controls.Add(this.panel40);
            this.panel20.Controls.Add(this.panel19);
            this.panel20.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel20.Location = new System.Drawing.Point(0, 0);
            this.panel20.Name = "panel20";
            this.panel20.Size = new System.Drawing.Size(232, 446);
            this.panel20.TabIndex = 18;
            // 
            // panel43
            // 
            this.panel43.Controls.Add(this.nomassGridView2);
            this.panel43.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel43.Location = new System.Drawing.Point(0, 36);
            this.panel43.Name = "panel43";
            this.panel43.Size = new System.Drawing.Size(228, 370);
            this.panel43.TabIndex = 20;
            // 
            // nomassGridView2
            // 
            this.nomassGridView2.AllowUserToAddRows = false;
            dataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(255)))), ((int)(((byte)(224)))), ((int)(((byte)(192)))));
            this.nomassGridView2.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle7;
            this.nomassGridView2.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.nomassGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.nomassGridView2.Dock = System.Windows.Forms.DockStyle.Fill;
            this.nomassGridView2.Location = new System.Drawing.Point(0, 0);
            this.nomassGridView2.Name = "nomassGridView2";
            this.nomassGridView2.Size = new System.Drawing.Size(228, 370);
            this.nomassGridView2.TabIndex = 17;
            // 
            // panel40
            // 
            this.panel40.Controls.Add(this.label19);
            this.panel40.Controls.Add(this.searchnumBox);
            this.panel40.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel40.Location = new System.Drawing.Point(0, 406);
            this.panel40.Name = "panel40";
            this.panel40.Size = new System.Drawing.Size(228, 36);
            this.panel40.TabIndex = 19;
            // 
            // label19
            // 
            this.label19.AutoSize = true;
            this.label19.Location = new System.Drawing.Point(72, 10);
            this.label19.Name = "label19";
            this.label19.Size = new System.Drawing.Size(78, 13);
            this.label19.TabIndex = 29;
            this.label19.Text = "Number of ions";
            this.label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // searchnumBox
            // 
            this.searchnumBox.Location = new System.Drawing.Point(156, 8);
            this.searchnumBox.Name = "searchnumBox";
            this.searchnumBox.Size = new System.Drawing.Size(100, 20);
            this.searchnumBox.TabIndex = 8;
            // 
            // panel19
            // 
            this.panel19.BackColor = System.Drawing.SystemColors.Info;
            this.panel19.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel19.Controls.Add(this.label15);
            this.panel19.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel19.Location = new System.Drawing.Point(0, 0);
            this.panel19.Name = "panel19";
            this.panel19.Size = new System.Drawing.Size(228, 36);
            this.panel19.TabIndex = 18;
            // 
            // label15
            // 
            this.label15.AutoSize = true;
            this.label15.BackColor = System.Drawing.Color.Transparent;
            this.label15.CausesValidation = false;
            this.label15.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label15.Location = new System.Drawing.Point(14, 11);
            this.label15.Name = "label15";
            this.label15.Size = new System.Drawing.Size(67, 13);
            this.label15.TabIndex = 8;
            this.label15.Text = "Search list";
            // 
            // inditab
            // 
            this.inditab.Controls.Add(this.panel25);
            this.inditab.Controls.Add(this.panel26);
            this.inditab.Location = new System.Drawing.Point(4, 22);
            this.inditab.Name = "inditab";
            this.inditab.Padding = new System.Windows.Forms.Padding(3);
            this.inditab.Size = new System.Drawing.Size(909, 452);
            this.inditab.TabIndex = 6;
            this.inditab.Text = "Individual search";
            this.inditab.UseVisualStyleBackColor = true;
            // 
            // panel25
            // 
            this.panel25.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel25.Controls.Add(this.panel6);
            this.panel25.Controls.Add(this.splitter1);
            this.panel25.Controls.Add(this.panel28);
            this.panel25.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel25.Location = new System.Drawing.Point(3, 39);
            this.panel25.Name = "panel25";
            this.panel25.Size = new System.Drawing.Size(903, 410);
            this.panel25.TabIndex = 36;
            // 
            // panel6
            // 
            this.panel6.Controls.Add(this.label6);
            this.panel6.Controls.Add(this.panel8);
            this.panel6.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel6.Location = new System.Drawing.Point(0, 378);
            this.panel6.Name = "panel6";
            this.panel6.Size = new System.Drawing.Size(899, 28);
            this.panel6.TabIndex = 3;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(267, 13);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(35, 13);
            this.label6.TabIndex = 11;
            this.label6.Text = "label6";
            // 
            // panel8
            // 
            this.panel8.Controls.Add(this.individualnumbox);
            this.panel8.Controls.Add(this.label8);
            this.panel8.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel8.Location = new System.Drawing.Point(675, 0);
            this.panel8.Name = "panel8";
            this.panel8.Size = new System.Drawing.Size(224, 28);
            this.panel8.TabIndex = 10;
            // 
            // individualnumbox
            // 
            this.individualnumbox.Location = new System.Drawing.Point(115, 4);
            this.individualnumbox.Name = "individualnumbox";
            this.individualnumbox.Size = new System.Drawing.Size(100, 20);
            this.individualnumbox.TabIndex = 4;
            // 
            // label8
            // 
            this.label8.AutoSize = true;
            this.label8.BackColor = System.Drawing.Color.Transparent;
            this.label8.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label8.Location = new System.Drawing.Point(3, 7);
            this.label8.Name = "label8";
            this.label8.Size = new System.Drawing.Size(106, 13);
            this.label8.TabIndex = 5;
            this.label8.Text = "Number of results";
            this.label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
            // 
            // splitter1
            // 
            this.splitter1.Dock = System.Windows.Forms.DockStyle.Top;
            this.splitter1.Location = new System.Drawing.Point(0, 375);
            this.splitter1.Name = "splitter1";
            this.splitter1.Size = new System.Drawing.Size(899, 3);
            this.splitter1.TabIndex = 2;
            this.splitter1.TabStop = false;
            // 
            // panel28
            // 
            this.panel28.Controls.Add(this.panel31);
            this.panel28.Controls.Add(this.panel12);
            this.panel28.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel28.Location = new System.Drawing.Point(0, 0);
            this.panel28.Name = "panel28";
            this.panel28.Size = new System.Drawing.Size(899, 375);
            this.panel28.TabIndex = 0;
            // 
            // panel31
            // 
            this.panel31.Controls.Add(this.firstGridView);
            this.panel31.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel31.Location = new System.Drawing.Point(0, 36);
            this.panel31.Name = "panel31";
            this.panel31.Size = new System.Drawing.Size(899, 339);
            this.panel31.TabIndex = 37;
            // 
            // firstGridView
            // 
            this.firstGridView.AllowUserToAddRows = false;
            dataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(224)))), ((int)(((byte)(224)))), ((int)(((byte)(224)))));
            this.firstGridView.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle8;
            this.firstGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.DisplayedCells;
            this.firstGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.firstGridView.Dock = System.Windows.Forms.DockStyle.Fill;
            this.firstGridView.Location = new System.Drawing.Point(0, 0);
            this.firstGridView.Name = "firstGridView";
            this.firstGridView.Size = new System.Drawing.Size(899, 339);
            this.firstGridView.TabIndex = 5;
            // 
            // panel12
            // 
            this.panel12.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel12.Controls.Add(this.panel52);
            this.panel12.Controls.Add(this.label5);
            this.panel12.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel12.Location = new System.Drawing.Point(0, 0);
            this.panel12.Name = "panel12";
            this.panel12.Size = new System.Drawing.Size(899, 36);
            this.panel12.TabIndex = 36;
            // 
            // panel52
            // 
            this.panel52.BackgroundImage = global::MassFinder.Properties.Resources.gradient_blue_small1;
            this.panel52.Controls.Add(this.button21);
            this.panel52.Controls.Add(this.button22);
            this.panel52.Dock = System.Windows.Forms.DockStyle.Right;
            this.panel52.Location = new System.Drawing.Point(763, 0);
            this.panel52.Name = "panel52";
            this.panel52.Size = new System.Drawing.Size(136, 36);
            this.panel52.TabIndex = 39;
            // 
            // button21
            // 
            this.button21.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button21.Location = new System.Drawing.Point(72, 6);
            this.button21.Name = "button21";
            this.button21.Size = new System.Drawing.Size(51, 23);
            this.button21.TabIndex = 36;
            this.button21.Text = "Clear";
            this.button21.UseVisualStyleBackColor = true;
            this.button21.Click += new System.EventHandler(this.button21_Click_1);
            // 
            // button22
            // 
            this.button22.Anchor = System.Windows.Forms.AnchorStyles.None;
            this.button22.Location = new System.Drawing.Point(17, 6);
            this.button22.Name = "button22";
            this.button22.Size = new System.Drawing.Size(51, 23);
            this.button22.TabIndex = 35;
            this.button22.Text = "Save";
            this.button22.UseCompatibleTextRendering = true;
            this.button22.UseVisualStyleBackColor = true;
            this.button22.Click += new System.EventHandler(this.button22_Click_1);
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.BackColor = System.Drawing.Color.Transparent;
            this.label5.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label5.Location = new System.Drawing.Point(8, 10);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(139, 13);
            this.label5.TabIndex = 0;
            this.label5.Text = "Individual search result";
            // 
            // panel26
            // 
            this.panel26.BackColor = System.Drawing.SystemColors.Control;
            this.panel26.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.panel26.Controls.Add(this.button4);
            this.panel26.Controls.Add(this.massBox1);
            this.panel26.Controls.Add(this.label10);
            this.panel26.Controls.Add(this.tolBox2);
            this.panel26.Controls.Add(this.label11);
            this.panel26.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel26.Location = new System.Drawing.Point(3, 3);
            this.panel26.Name = "panel26";
            this.panel26.Size = new System.Drawing.Size(903, 36);
            this.panel26.TabIndex = 35;
            // 
            // button4
            // 
            this.button4.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.button4.ForeColor = System.Drawing.Color.Maroon;
            this.button4.Location = new System.Drawing.Point(379, 4);
            this.button4.Name = "button4";
            this.button4.Size = new System.Drawing.Size(83, 25);
            this.button4.TabIndex = 0;
            this.button4.Text = "Search";
            this.button4.UseVisualStyleBackColor = true;
            this.button4.Click += new System.EventHandler(this.button4_Click_1);
            // 
            // massBox1
            // 
            this.massBox1.Location = new System.Drawing.Point(50, 6);
            this.massBox1.Name = "massBox1";
            this.massBox1.Size = new System.Drawing.Size(100, 20);
            this.massBox1.TabIndex = 5;
            this.massBox1.Text = "1400";
            // 
            // label10
            // 
            this.label10.AutoSize = true;
            this.label10.CausesValidation = false;
            this.label10.Location = new System.Drawing.Point(12, 10);
            this.label10.Name = "label10";
            this.label10.Size = new System.Drawing.Size(32, 13);
            this.label10.TabIndex = 14;
            this.label10.Text = "Mass";
            // 
            // tolBox2
            // 
            this.tolBox2.Location = new System.Drawing.Point(268, 6);
            this.tolBox2.Name = "tolBox2";
            this.tolBox2.Size = new System.Drawing.Size(100, 20);
            this.tolBox2.TabIndex = 6;
            this.tolBox2.Text = "0.5";
            // 
            // label11
            // 
            this.label11.AutoSize = true;
            this.label11.Location = new System.Drawing.Point(184, 10);
            this.label11.Name = "label11";
            this.label11.Size = new System.Drawing.Size(78, 13);
            this.label11.TabIndex = 8;
            this.label11.Text = "Tolerance (Da)";
            // 
            // panel2
            // 
            this.panel2.Controls.Add(this.button5);
            this.panel2.Controls.Add(this.ceramList);
            this.panel2.Controls.Add(this.button2);
            this.panel2.Controls.Add(this.list1);
            this.panel2.Controls.Add(this.panel16);
            this.panel2.Controls.Add(this.excludelist);
            this.panel2.Controls.Add(this.listBox);
            this.panel2.Controls.Add(this.label9);
            this.panel2.Dock = System.Windows.Forms.DockStyle.Top;
            this.panel2.Location = new System.Drawing.Point(0, 0);
            this.panel2.Name = "panel2";
            this.panel2.Size = new System.Drawing.Size(917, 79);
            this.panel2.TabIndex = 36;
            // 
            // button5
            // 
            this.button5.Location = new System.Drawing.Point(747, 40);
            this.button5.Name = "button5";
            this.button5.Size = new System.Drawing.Size(46, 27);
            this.button5.TabIndex = 38;
            this.button5.Text = "cers";
            this.button5.UseVisualStyleBackColor = true;
            this.button5.Visible = false;
            this.button5.Click += new System.EventHandler(this.button5_Click_2);
            // 
            // ceramList
            // 
            this.ceramList.BackColor = System.Drawing.SystemColors.Info;
            this.ceramList.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.ceramList.CheckOnClick = true;
            this.ceramList.ColumnWidth = 80;
            this.ceramList.FormattingEnabled = true;
            this.ceramList.Items.AddRange(new object[] {
            "/15:",
            "/17:",
            "/19:",
            "/21:",
            "/23:"});
            this.ceramList.Location = new System.Drawing.Point(498, 17);
            this.ceramList.MultiColumn = true;
            this.ceramList.Name = "ceramList";
            this.ceramList.Size = new System.Drawing.Size(216, 60);
            this.ceramList.TabIndex = 37;
            // 
            // button2
            // 
            this.button2.Location = new System.Drawing.Point(747, 6);
            this.button2.Name = "button2";
            this.button2.Size = new System.Drawing.Size(46, 28);
            this.button2.TabIndex = 35;
            this.button2.Text = "test";
            this.button2.UseVisualStyleBackColor = true;
            this.button2.Visible = false;
            this.button2.Click += new System.EventHandler(this.button2_Click_1);
            // 
            // list1
            // 
            this.list1.FormattingEnabled = true;
            this.list1.Location = new System.Drawing.Point(846, 6);
            this.list1.Name = "list1";
            this.list1.Size = new System.Drawing.Size(79, 56);
            this.list1.TabIndex = 34;
            this.list1.Visible = false;
            // 
            // panel16
            // 
            this.panel16.Controls.Add(this.button1);
            this.panel16.Controls.Add(this.button3);
            this.panel16.Dock = System.Windows.Forms.DockStyle.Left;
            this.panel16.Location = new System.Drawing.Point(0, 0);
            this.panel16.Name = "panel16";
            this.panel16.Size = new System.Drawing.Size(244, 79);
            this.panel16.TabIndex = 25;
            // 
            // button1
            // 
            this.button1.ForeColor = System.Drawing.Color.Black;
            this.button1.Location = new System.Drawing.Point(7, 13);
            this.button1.Name = "button1";
            this.button1.Size = new System.Drawing.Size(84, 54);
            this.button1.TabIndex = 18;
            this.button1.Text = "Load search list";
            this.button1.UseVisualStyleBackColor = true;
            this.button1.Click += new System.EventHandler(this.button1_Click_1);
            // 
            // button3
            // 
            this.button3.Location = new System.Drawing.Point(97, 13);
            this.button3.Name = "button3";
            this.button3.Size = new System.Drawing.Size(86, 54);
            this.button3.TabIndex = 15;
            this.button3.Text = "Exit";
            this.button3.UseVisualStyleBackColor = true;
            this.button3.Click += new System.EventHandler(this.button3_Click);
            // 
            // excludelist
            // 
            this.excludelist.BackColor = System.Drawing.SystemColors.Info;
            this.excludelist.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.excludelist.CheckOnClick = true;
            this.excludelist.ColumnWidth = 80;
            this.excludelist.FormattingEnabled = true;
            this.excludelist.Items.AddRange(new object[] {
            "de-N-Ac",
            "Fuc",
            "GlcA",
            "Globo",
            "Hex-HexNAc",
            "KDN",
            "lactone",
            "NeuGc",
            "OAc",
            "sulfo"});
            this.excludelist.Location = new System.Drawing.Point(250, 3);
            this.excludelist.MultiColumn = true;
            this.excludelist.Name = "excludelist";
            this.excludelist.Size = new System.Drawing.Size(248, 75);
            this.excludelist.Sorted = true;
            this.excludelist.TabIndex = 30;
            this.excludelist.MouseUp += new System.Windows.Forms.MouseEventHandler(this.excludelist_MouseUp);
            // 
            // listBox
            // 
            this.listBox.BackColor = System.Drawing.Color.Gainsboro;
            this.listBox.FormattingEnabled = true;
            this.listBox.Location = new System.Drawing.Point(766, 7);
            this.listBox.Name = "listBox";
            this.listBox.Size = new System.Drawing.Size(74, 56);
            this.listBox.TabIndex = 33;
            this.listBox.Visible = false;
            // 
            // panel3
            // 
            this.panel3.Controls.Add(this.reporttext);
            this.panel3.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.panel3.Location = new System.Drawing.Point(0, 557);
            this.panel3.Name = "panel3";
            this.panel3.Size = new System.Drawing.Size(917, 56);
            this.panel3.TabIndex = 35;
            // 
            // reporttext
            // 
            this.reporttext.Dock = System.Windows.Forms.DockStyle.Fill;
            this.reporttext.Location = new System.Drawing.Point(0, 0);
            this.reporttext.Name = "reporttext";
            this.reporttext.Size = new System.Drawing.Size(917, 56);
            this.reporttext.TabIndex = 30;
            this.reporttext.Text = "";
            // 
            // timer
            // 
            this.timer.Enabled = true;
            this.timer.Interval = 1000;
            this.timer.Tick += new System.EventHandler(this.timer_Tick);
            // 
            // menuStrip1
            // 
            this.menuStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.fileToolStripMenuItem,
            this.vIewToolStripMenuItem});
            this.menuStrip1.Location = new System.Drawing.Point(0, 0);
            this.menuStrip1.Name = "menuStrip1";
            this.menuStrip1.Size = new System.Drawing.Size(917, 24);
            this.menuStrip1.TabIndex = 36;
            this.menuStrip1.Text = "menuStrip1";
            // 
            // fileToolStripMenuItem
            // 
            this.fileToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.openCSVToolStripMenuItem,
            this.loadDatabaseToolStripMenuItem,
            this.exitToolStripMenuItem});
            this.fileToolStripMenuItem.Name = "fileToolStripMenuItem";
            this.fileToolStripMenuItem.Size = new System.Drawing.Size(35, 20);
            this.fileToolStripMenuItem.Text = "File";
            // 
            // openCSVToolStripMenuItem
            // 
            this.openCSVToolStripMenuItem.Name = "openCSVToolStripMenuItem";
            this.openCSVToolStripMenuItem.Size = new System.Drawing.Size(163, 22);
            this.openCSVToolStripMenuItem.Text = "Load reference list";
            this.openCSVToolStripMenuItem.Click += new System.EventHandler(this.openCSVToolStripMenuItem_Click);
            // 
            // loadDatabaseToolStripMenuItem
            // 
            this.loadDatabaseToolStripMenuItem.Name = "loadDatabaseToolStripMenuItem";
            this.loadDatabaseToolStripMenuItem.Size = new System.Drawing.Size(163, 22);
            this.loadDatabaseToolStripMenuItem.Text = "Load database";
            this.loadDatabaseToolStripMenuItem.Click += new System.EventHandler(this.loadDatabaseToolStripMenuItem_Click);
            // 
            // exitToolStripMenuItem
            // 
            this.exitToolStripMenuItem.Name = "exitToolStripMenuItem";
            this.exitToolStripMenuItem.Size = new System.Drawing.Size(163, 22);
            this.exitToolStripMenuItem.Text = "Exit";
            this.exitToolStripMenuItem.Click += new System.EventHandler(this.exitToolStripMenuItem_Click);
            // 
            // vIewToolStripMenuItem
            // 
            this.vIewToolStripMenuItem.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.programInfoToolStripMenuItem});
            this.vIewToolStripMenuItem.Name = "vIewToolStripMenuItem";
            this.vIewToolStripMenuItem.Size = new System.Drawing.Size(41, 20);
            this.vIewToolStripMenuItem.Text = "View";
            // 
            // programInfoToolStripMenuItem
            // 
            this.programInfoToolStripMenuItem.Name = "programInfoToolStripMenuItem";
            this.programInfoToolStripMenuItem.Size = new System.Drawing.Size(135, 22);
            this.programInfoToolStripMenuItem.Text = "Program info";
            this.programInfoToolStripMenuItem.Click += new System.EventHandler(this.programInfoToolStripMenuItem_Click);
            // 
            // panel21
            // 
            this.panel21.Controls.Add(this.panel22);
            this.panel21.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel21.Location = new System.Drawing.Point(0, 24);
            this.panel21.Name = "panel21";
            this.panel21.Size = new System.Drawing.Size(917, 613);
            this.panel21.TabIndex = 37;
            this.panel21.Paint += new System.Windows.Forms.PaintEventHandler(this.panel21_Paint);
            // 
            // panel22
            // 
            this.panel22.Controls.Add(this.panel4);
            this.panel22.Dock = System.Windows.Forms.DockStyle.Fill;
            this.panel22.Location = new System.Drawing.Point(0, 0);
            this.panel22.Name = "panel22";
            this.panel22.Size = new System.Drawing.Size(917, 613);
            this.panel22.TabIndex = 36;
            // 
            // bazaDataSet
            // 
            this.bazaDataSet.DataSetName = "bazaDataSet";
            this.bazaDataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema;
            // 
            // bazaDataSetBindingSource
            // 
            this.bazaDataSetBindingSource.DataSource = this.bazaDataSet;
            this.bazaDataSetBindingSource.Position = 0;
            // 
            // label9
            // 
            this.label9.BackColor = System.Drawing.SystemColors.Info;
            this.label9.Location = new System.Drawing.Point(498, 3);
            this.label9.Name = "label9";
            this.label9.Size = new System.Drawing.Size(216, 23);
            this.label9.TabIndex = 39;
            this.label9.Text = "Ceramides with odd number of C atoms";
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(917, 659);
            this.Controls.Add(this.panel21);
            this.Controls.Add(this.status);
            this.Controls.Add(this.menuStrip1);
            this.KeyPreview = true;
            this.Name = "Form1";
            this.Text = "GSL Finder MS";
            this.WindowState = System.Windows.Forms.FormWindowState.Maximized;
            this.Load += new System.EventHandler(this.Form1_Load);
            this.panel4.ResumeLayout(false);
            this.masstab.ResumeLayout(false);
            this.grouptab.ResumeLayout(false);
            this.panel23.ResumeLayout(false);
            this.panel34.ResumeLayout(false);
            this.panel34.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.ResultGrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.NoMassGridView)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.csvgrid)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.CompareGrid)).EndInit();
            this.panel33.ResumeLayout(false);
            this.panel47.ResumeLayout(false);
            this.panel47.PerformLayout();
            this.panel13.ResumeLayout(false);
            this.panel13.PerformLayout();
            this.panel5.ResumeLayout(false);
            this.panel5.PerformLayout();
            this.panel49.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.panel11.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.SearchGrid)).EndInit();
            this.panel10.ResumeLayout(false);
            this.panel10.PerformLayout();
            this.panel9.ResumeLayout(false);
            this.panel9.PerformLayout();
            this.panel30.ResumeLayout(false);
            this.panel30.PerformLayout();
            this.tabPage5.ResumeLayout(false);
            this.panel35.ResumeLayout(false);
            this.panel37.ResumeLayout(false);
            this.panel44.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.nomassGrid2)).EndInit();
            this.panel41.ResumeLayout(false);
            this.panel41.PerformLayout();
            this.panel38.ResumeLayout(false);
            this.panel38.PerformLayout();
            this.panel50.ResumeLayout(false);
            this.panel20.ResumeLayout(false);
            this.panel43.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.nomassGridView2)).EndInit();
            this.panel40.ResumeLayout(false);
            this.panel40.PerformLayout();
            this.panel19.ResumeLayout(false);
            this.panel19.PerformLayout();
            this.inditab.ResumeLayout(false);
            this.panel25.ResumeLayout(false);
            this.panel6.ResumeLayout(false);
            this.panel6.PerformLayout();
            this.panel8.ResumeLayout(false);
            this.panel8.PerformLayout();
            this.panel28.ResumeLayout(false);
            this.panel31.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.firstGridView)).EndInit();
            this.panel12.ResumeLayout(false);
            this.panel12.PerformLayout();
            this.panel52.ResumeLayout(false);
            this.panel26.ResumeLayout(false);
            this.panel26.PerformLayout();
            this.panel2.ResumeLayout(false);
            this.panel16.ResumeLayout(false);
            this.panel3.ResumeLayout(false);
            this.menuStrip1.ResumeLayout(false);
            this.menuStrip1.PerformLayout();
            this.panel21.ResumeLayout(false);
            this.panel22.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.bazaDataSet)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.bazaDataSetBindingSource)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        private System.Windows.Forms.OpenFileDialog openD;
        private System.Windows.Forms.StatusStrip status;
        private System.Windows.Forms.Panel panel4;
        private System.Windows.Forms.SaveFileDialog saveD;
        private System.Windows.Forms.Timer timer;
        private System.Windows.Forms.MenuStrip menuStrip1;
        private System.Windows.Forms.Panel panel21;
        private System.Windows.Forms.ToolStripMenuItem fileToolStripMenuItem;
        private System.Windows.Forms.Panel panel22;
        private System.Windows.Forms.ToolStripMenuItem openCSVToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem exitToolStripMenuItem;
        private System.Windows.Forms.Panel panel3;
        private System.Windows.Forms.RichTextBox reporttext;
        private System.Windows.Forms.Panel panel2;
        private System.Windows.Forms.Panel panel16;
        private System.Windows.Forms.Button button1;
        private System.Windows.Forms.Button button3;
        private System.Windows.Forms.ToolStripMenuItem vIewToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem loadDatabaseToolStripMenuItem;
        private System.Windows.Forms.ToolStripMenuItem programInfoToolStripMenuItem;
        private System.Windows.Forms.CheckedListBox excludelist;
        private System.Windows.Forms.ListBox listBox;
        private System.Windows.Forms.TabControl masstab;
        private System.Windows.Forms.TabPage grouptab;
        private System.Windows.Forms.Panel panel23;
        private System.Windows.Forms.Panel panel34;
        private System.Windows.Forms.Panel panel33;
        private System.Windows.Forms.Panel panel47;
        private System.Windows.Forms.Label notfoundlabel;
        private System.Windows.Forms.Panel panel13;
        private System.Windows.Forms.TextBox numBox;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.Panel panel5;
        private System.Windows.Forms.Panel panel49;
        private System.Windows.Forms.Button button16;
        private System.Windows.Forms.Button button18;
        private System.Windows.Forms.Label label13;
        private System.Windows.Forms.TextBox masscountBox;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Panel panel11;
        private System.Windows.Forms.DataGridView SearchGrid;
        private System.Windows.Forms.Panel panel10;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.CheckBox filtercheck;
        private System.Windows.Forms.TextBox massbox;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.Panel panel9;
        private System.Windows.Forms.TextBox searchcount;
        private System.Windows.Forms.Label label7;
        private System.Windows.Forms.Panel panel30;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button searchbutton;
        private System.Windows.Forms.TextBox tolbox;
        private System.Windows.Forms.TabPage tabPage5;
        private System.Windows.Forms.Panel panel35;
        private System.Windows.Forms.Panel panel37;
        private System.Windows.Forms.Panel panel44;
        private System.Windows.Forms.DataGridView nomassGrid2;
        private System.Windows.Forms.Panel panel41;
        private System.Windows.Forms.TextBox textBox1;
        private System.Windows.Forms.Label label18;
        private System.Windows.Forms.Panel panel38;
        private System.Windows.Forms.Panel panel50;
        private System.Windows.Forms.Button button11;
        private System.Windows.Forms.Button button19;
        private System.Windows.Forms.Label label16;
        private System.Windows.Forms.Splitter splitter2;
        private System.Windows.Forms.Panel panel20;
        private System.Windows.Forms.Panel panel43;
        private System.Windows.Forms.DataGridView nomassGridView2;
        private System.Windows.Forms.Panel panel40;
        private System.Windows.Forms.Label label19;
        private System.Windows.Forms.TextBox searchnumBox;
        private System.Windows.Forms.Panel panel19;
        private System.Windows.Forms.Label label15;
        private System.Windows.Forms.TabPage inditab;
        private System.Windows.Forms.Panel panel25;
        private System.Windows.Forms.Panel panel6;
        private System.Windows.Forms.Panel panel8;
        private System.Windows.Forms.TextBox individualnumbox;
        private System.Windows.Forms.Label label8;
        private System.Windows.Forms.Splitter splitter1;
        private System.Windows.Forms.Panel panel28;
        private System.Windows.Forms.Panel panel31;
        private System.Windows.Forms.DataGridView firstGridView;
        private System.Windows.Forms.Panel panel12;
        private System.Windows.Forms.Panel panel52;
        private System.Windows.Forms.Button button21;
        private System.Windows.Forms.Button button22;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.Panel panel26;
        private System.Windows.Forms.Button button4;
        private System.Windows.Forms.TextBox massBox1;
        private System.Windows.Forms.Label label10;
        private System.Windows.Forms.TextBox tolBox2;
        private System.Windows.Forms.Label label11;
        private System.Windows.Forms.DataGridView csvgrid;
        private System.Windows.Forms.TextBox notext;
        private System.Windows.Forms.DataGridView NoMassGridView;
        private System.Windows.Forms.DataGridView CompareGrid;
        private System.Windows.Forms.ListBox list1;
        private System.Windows.Forms.DataGridView ResultGrid;
        private System.Windows.Forms.Button button2;
        private bazaDataSet bazaDataSet;
        private System.Windows.Forms.BindingSource bazaDataSetBindingSource;
        private System.Windows.Forms.CheckedListBox ceramList;
        private System.Windows.Forms.Button button5;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.Label label9;
    }
}
