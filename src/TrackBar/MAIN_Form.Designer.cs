namespace Trackbar
{
	partial class MAIN_Form
	{
		/// <summary>
		/// Required designer variable.
		/// </summary>
		private System.ComponentModel.IContainer components = null;

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		/// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			this.PANEL_01 = new System.Windows.Forms.Panel();
			this.LABEL_Master = new System.Windows.Forms.Label();
			this.PANEL_02 = new System.Windows.Forms.Panel();
			this.PANEL_03 = new System.Windows.Forms.Panel();
			this.VISTA_Panel = new System.Windows.Forms.Panel();
			this.BTN_Reset = new System.Windows.Forms.Button();
			this.LABEL_14K = new System.Windows.Forms.Label();
			this.LABEL_12K = new System.Windows.Forms.Label();
			this.LABEL_10K = new System.Windows.Forms.Label();
			this.LABEL_6K = new System.Windows.Forms.Label();
			this.LABEL_3K = new System.Windows.Forms.Label();
			this.LABEL_1K = new System.Windows.Forms.Label();
			this.LABEL_600 = new System.Windows.Forms.Label();
			this.LABEL_310 = new System.Windows.Forms.Label();
			this.LABEL_170 = new System.Windows.Forms.Label();
			this.LABEL_80 = new System.Windows.Forms.Label();
			this.TRACK_14K = new Trackbar.VISTA_Track();
			this.TRACK_12K = new Trackbar.VISTA_Track();
			this.TRACK_10K = new Trackbar.VISTA_Track();
			this.TRACK_6K = new Trackbar.VISTA_Track();
			this.TRACK_3K = new Trackbar.VISTA_Track();
			this.TRACK_1K = new Trackbar.VISTA_Track();
			this.TRACK_600 = new Trackbar.VISTA_Track();
			this.TRACK_310 = new Trackbar.VISTA_Track();
			this.TRACK_170 = new Trackbar.VISTA_Track();
			this.TRACK_80 = new Trackbar.VISTA_Track();
			this.MASTER_Track = new Trackbar.VISTA_Track();
			this.VERT_03 = new Trackbar.SK_TRACK();
			this.HORZ_03 = new Trackbar.SK_TRACK();
			this.VERT_02 = new Trackbar.SK_TRACK();
			this.HORZ_02 = new Trackbar.SK_TRACK();
			this.VERT_01 = new Trackbar.SK_TRACK();
			this.HORZ_01 = new Trackbar.SK_TRACK();
			this.PANEL_01.SuspendLayout();
			this.PANEL_02.SuspendLayout();
			this.PANEL_03.SuspendLayout();
			this.VISTA_Panel.SuspendLayout();
			this.SuspendLayout();
			// 
			// PANEL_01
			// 
			this.PANEL_01.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.PANEL_01.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.PANEL_01.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.PANEL_01.Controls.Add(this.LABEL_Master);
			this.PANEL_01.Controls.Add(this.VERT_01);
			this.PANEL_01.Controls.Add(this.HORZ_01);
			this.PANEL_01.Location = new System.Drawing.Point(42, 53);
			this.PANEL_01.Name = "PANEL_01";
			this.PANEL_01.Size = new System.Drawing.Size(60, 220);
			this.PANEL_01.TabIndex = 7;
			// 
			// LABEL_Master
			// 
			this.LABEL_Master.AutoSize = true;
			this.LABEL_Master.Font = new System.Drawing.Font("Microsoft Sans Serif", 8.25F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(0)));
			this.LABEL_Master.ForeColor = System.Drawing.SystemColors.Desktop;
			this.LABEL_Master.Location = new System.Drawing.Point(7, 202);
			this.LABEL_Master.Name = "LABEL_Master";
			this.LABEL_Master.Size = new System.Drawing.Size(45, 13);
			this.LABEL_Master.TabIndex = 15;
			this.LABEL_Master.Text = "Master";
			// 
			// PANEL_02
			// 
			this.PANEL_02.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.PANEL_02.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.PANEL_02.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.PANEL_02.Controls.Add(this.VERT_02);
			this.PANEL_02.Controls.Add(this.HORZ_02);
			this.PANEL_02.Location = new System.Drawing.Point(104, 53);
			this.PANEL_02.Name = "PANEL_02";
			this.PANEL_02.Size = new System.Drawing.Size(60, 220);
			this.PANEL_02.TabIndex = 8;
			// 
			// PANEL_03
			// 
			this.PANEL_03.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.PANEL_03.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.PANEL_03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
			this.PANEL_03.Controls.Add(this.VERT_03);
			this.PANEL_03.Controls.Add(this.HORZ_03);
			this.PANEL_03.Location = new System.Drawing.Point(166, 53);
			this.PANEL_03.Name = "PANEL_03";
			this.PANEL_03.Size = new System.Drawing.Size(60, 220);
			this.PANEL_03.TabIndex = 9;
			// 
			// VISTA_Panel
			// 
			this.VISTA_Panel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left)));
			this.VISTA_Panel.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.VISTA_Panel.Controls.Add(this.BTN_Reset);
			this.VISTA_Panel.Controls.Add(this.LABEL_14K);
			this.VISTA_Panel.Controls.Add(this.LABEL_12K);
			this.VISTA_Panel.Controls.Add(this.LABEL_10K);
			this.VISTA_Panel.Controls.Add(this.LABEL_6K);
			this.VISTA_Panel.Controls.Add(this.LABEL_3K);
			this.VISTA_Panel.Controls.Add(this.LABEL_1K);
			this.VISTA_Panel.Controls.Add(this.LABEL_600);
			this.VISTA_Panel.Controls.Add(this.LABEL_310);
			this.VISTA_Panel.Controls.Add(this.LABEL_170);
			this.VISTA_Panel.Controls.Add(this.LABEL_80);
			this.VISTA_Panel.Controls.Add(this.TRACK_14K);
			this.VISTA_Panel.Controls.Add(this.TRACK_12K);
			this.VISTA_Panel.Controls.Add(this.TRACK_10K);
			this.VISTA_Panel.Controls.Add(this.TRACK_6K);
			this.VISTA_Panel.Controls.Add(this.TRACK_3K);
			this.VISTA_Panel.Controls.Add(this.TRACK_1K);
			this.VISTA_Panel.Controls.Add(this.TRACK_600);
			this.VISTA_Panel.Controls.Add(this.TRACK_310);
			this.VISTA_Panel.Controls.Add(this.TRACK_170);
			this.VISTA_Panel.Controls.Add(this.TRACK_80);
			this.VISTA_Panel.Controls.Add(this.MASTER_Track);
			this.VISTA_Panel.Location = new System.Drawing.Point(232, 53);
			this.VISTA_Panel.Name = "VISTA_Panel";
			this.VISTA_Panel.Size = new System.Drawing.Size(297, 221);
			this.VISTA_Panel.TabIndex = 14;
			// 
			// BTN_Reset
			// 
			this.BTN_Reset.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.BTN_Reset.FlatAppearance.BorderSize = 0;
			this.BTN_Reset.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent;
			this.BTN_Reset.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent;
			this.BTN_Reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat;
			this.BTN_Reset.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.BTN_Reset.Image = global::Trackbar.Properties.Resources.BTN_Thumb_Donut;
			this.BTN_Reset.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft;
			this.BTN_Reset.Location = new System.Drawing.Point(236, 157);
			this.BTN_Reset.Margin = new System.Windows.Forms.Padding(0);
			this.BTN_Reset.Name = "BTN_Reset";
			this.BTN_Reset.Size = new System.Drawing.Size(54, 23);
			this.BTN_Reset.TabIndex = 35;
			this.BTN_Reset.Text = "Reset";
			this.BTN_Reset.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			this.BTN_Reset.UseVisualStyleBackColor = true;
			// 
			// LABEL_14K
			// 
			this.LABEL_14K.AutoSize = true;
			this.LABEL_14K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_14K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_14K.Location = new System.Drawing.Point(210, 162);
			this.LABEL_14K.Name = "LABEL_14K";
			this.LABEL_14K.Size = new System.Drawing.Size(26, 13);
			this.LABEL_14K.TabIndex = 34;
			this.LABEL_14K.Text = "14K";
			// 
			// LABEL_12K
			// 
			this.LABEL_12K.AutoSize = true;
			this.LABEL_12K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_12K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_12K.Location = new System.Drawing.Point(188, 162);
			this.LABEL_12K.Name = "LABEL_12K";
			this.LABEL_12K.Size = new System.Drawing.Size(26, 13);
			this.LABEL_12K.TabIndex = 33;
			this.LABEL_12K.Text = "12K";
			// 
			// LABEL_10K
			// 
			this.LABEL_10K.AutoSize = true;
			this.LABEL_10K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_10K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_10K.Location = new System.Drawing.Point(166, 162);
			this.LABEL_10K.Name = "LABEL_10K";
			this.LABEL_10K.Size = new System.Drawing.Size(26, 13);
			this.LABEL_10K.TabIndex = 32;
			this.LABEL_10K.Text = "10K";
			// 
			// LABEL_6K
			// 
			this.LABEL_6K.AutoSize = true;
			this.LABEL_6K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_6K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_6K.Location = new System.Drawing.Point(147, 162);
			this.LABEL_6K.Name = "LABEL_6K";
			this.LABEL_6K.Size = new System.Drawing.Size(20, 13);
			this.LABEL_6K.TabIndex = 31;
			this.LABEL_6K.Text = "6K";
			// 
			// LABEL_3K
			// 
			this.LABEL_3K.AutoSize = true;
			this.LABEL_3K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_3K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_3K.Location = new System.Drawing.Point(125, 162);
			this.LABEL_3K.Name = "LABEL_3K";
			this.LABEL_3K.Size = new System.Drawing.Size(20, 13);
			this.LABEL_3K.TabIndex = 30;
			this.LABEL_3K.Text = "3K";
			// 
			// LABEL_1K
			// 
			this.LABEL_1K.AutoSize = true;
			this.LABEL_1K.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_1K.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_1K.Location = new System.Drawing.Point(103, 162);
			this.LABEL_1K.Name = "LABEL_1K";
			this.LABEL_1K.Size = new System.Drawing.Size(20, 13);
			this.LABEL_1K.TabIndex = 29;
			this.LABEL_1K.Text = "1K";
			// 
			// LABEL_600
			// 
			this.LABEL_600.AutoSize = true;
			this.LABEL_600.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_600.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_600.Location = new System.Drawing.Point(78, 162);
			this.LABEL_600.Name = "LABEL_600";
			this.LABEL_600.Size = new System.Drawing.Size(25, 13);
			this.LABEL_600.TabIndex = 28;
			this.LABEL_600.Text = "600";
			// 
			// LABEL_310
			// 
			this.LABEL_310.AutoSize = true;
			this.LABEL_310.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_310.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_310.Location = new System.Drawing.Point(56, 162);
			this.LABEL_310.Name = "LABEL_310";
			this.LABEL_310.Size = new System.Drawing.Size(25, 13);
			this.LABEL_310.TabIndex = 27;
			this.LABEL_310.Text = "310";
			// 
			// LABEL_170
			// 
			this.LABEL_170.AutoSize = true;
			this.LABEL_170.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(1)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))), ((int)(((byte)(0)))));
			this.LABEL_170.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_170.Location = new System.Drawing.Point(34, 162);
			this.LABEL_170.Margin = new System.Windows.Forms.Padding(0);
			this.LABEL_170.Name = "LABEL_170";
			this.LABEL_170.Size = new System.Drawing.Size(25, 13);
			this.LABEL_170.TabIndex = 26;
			this.LABEL_170.Text = "170";
			// 
			// LABEL_80
			// 
			this.LABEL_80.AutoSize = true;
			this.LABEL_80.BackColor = System.Drawing.Color.Transparent;
			this.LABEL_80.ForeColor = System.Drawing.Color.FromArgb(((int)(((byte)(134)))), ((int)(((byte)(142)))), ((int)(((byte)(151)))));
			this.LABEL_80.Location = new System.Drawing.Point(16, 162);
			this.LABEL_80.Name = "LABEL_80";
			this.LABEL_80.Size = new System.Drawing.Size(19, 13);
			this.LABEL_80.TabIndex = 25;
			this.LABEL_80.Text = "80";
			// 
			// TRACK_14K
			// 
			this.TRACK_14K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_14K.Location = new System.Drawing.Point(219, 11);
			this.TRACK_14K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_14K.Maximum = 0;
			this.TRACK_14K.Minimum = 100;
			this.TRACK_14K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_14K.Name = "TRACK_14K";
			this.TRACK_14K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_14K.TabIndex = 22;
			this.TRACK_14K.Value = 70;
			this.TRACK_14K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_12K
			// 
			this.TRACK_12K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_12K.Location = new System.Drawing.Point(197, 11);
			this.TRACK_12K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_12K.Maximum = 0;
			this.TRACK_12K.Minimum = 100;
			this.TRACK_12K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_12K.Name = "TRACK_12K";
			this.TRACK_12K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_12K.TabIndex = 21;
			this.TRACK_12K.Value = 65;
			this.TRACK_12K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_10K
			// 
			this.TRACK_10K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_10K.Location = new System.Drawing.Point(175, 11);
			this.TRACK_10K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_10K.Maximum = 0;
			this.TRACK_10K.Minimum = 100;
			this.TRACK_10K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_10K.Name = "TRACK_10K";
			this.TRACK_10K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_10K.TabIndex = 20;
			this.TRACK_10K.Value = 60;
			this.TRACK_10K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_6K
			// 
			this.TRACK_6K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_6K.Location = new System.Drawing.Point(153, 11);
			this.TRACK_6K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_6K.Maximum = 0;
			this.TRACK_6K.Minimum = 100;
			this.TRACK_6K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_6K.Name = "TRACK_6K";
			this.TRACK_6K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_6K.TabIndex = 19;
			this.TRACK_6K.Value = 57;
			this.TRACK_6K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_3K
			// 
			this.TRACK_3K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_3K.Location = new System.Drawing.Point(131, 11);
			this.TRACK_3K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_3K.Maximum = 0;
			this.TRACK_3K.Minimum = 100;
			this.TRACK_3K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_3K.Name = "TRACK_3K";
			this.TRACK_3K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_3K.TabIndex = 18;
			this.TRACK_3K.Value = 54;
			this.TRACK_3K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_1K
			// 
			this.TRACK_1K.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_1K.Location = new System.Drawing.Point(109, 11);
			this.TRACK_1K.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_1K.Maximum = 0;
			this.TRACK_1K.Minimum = 100;
			this.TRACK_1K.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_1K.Name = "TRACK_1K";
			this.TRACK_1K.Size = new System.Drawing.Size(9, 150);
			this.TRACK_1K.TabIndex = 17;
			this.TRACK_1K.Value = 52;
			this.TRACK_1K.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_600
			// 
			this.TRACK_600.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_600.Location = new System.Drawing.Point(87, 11);
			this.TRACK_600.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_600.Maximum = 0;
			this.TRACK_600.Minimum = 100;
			this.TRACK_600.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_600.Name = "TRACK_600";
			this.TRACK_600.Size = new System.Drawing.Size(9, 150);
			this.TRACK_600.TabIndex = 16;
			this.TRACK_600.Value = 50;
			this.TRACK_600.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_310
			// 
			this.TRACK_310.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_310.Location = new System.Drawing.Point(65, 11);
			this.TRACK_310.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_310.Maximum = 0;
			this.TRACK_310.Minimum = 100;
			this.TRACK_310.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_310.Name = "TRACK_310";
			this.TRACK_310.Size = new System.Drawing.Size(9, 150);
			this.TRACK_310.TabIndex = 15;
			this.TRACK_310.Value = 52;
			this.TRACK_310.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_170
			// 
			this.TRACK_170.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_170.Location = new System.Drawing.Point(43, 11);
			this.TRACK_170.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_170.Maximum = 0;
			this.TRACK_170.Minimum = 100;
			this.TRACK_170.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_170.Name = "TRACK_170";
			this.TRACK_170.Size = new System.Drawing.Size(9, 150);
			this.TRACK_170.TabIndex = 14;
			this.TRACK_170.Value = 56;
			this.TRACK_170.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// TRACK_80
			// 
			this.TRACK_80.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.TRACK_80.Location = new System.Drawing.Point(21, 11);
			this.TRACK_80.Margin = new System.Windows.Forms.Padding(0);
			this.TRACK_80.Maximum = 0;
			this.TRACK_80.Minimum = 100;
			this.TRACK_80.MinimumSize = new System.Drawing.Size(9, 9);
			this.TRACK_80.Name = "TRACK_80";
			this.TRACK_80.Size = new System.Drawing.Size(9, 150);
			this.TRACK_80.TabIndex = 11;
			this.TRACK_80.Value = 60;
			this.TRACK_80.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// MASTER_Track
			// 
			this.MASTER_Track.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(70)))), ((int)(((byte)(77)))), ((int)(((byte)(95)))));
			this.MASTER_Track.Location = new System.Drawing.Point(21, 194);
			this.MASTER_Track.Margin = new System.Windows.Forms.Padding(0);
			this.MASTER_Track.Maximum = 100;
			this.MASTER_Track.Minimum = 0;
			this.MASTER_Track.MinimumSize = new System.Drawing.Size(9, 9);
			this.MASTER_Track.Name = "MASTER_Track";
			this.MASTER_Track.Size = new System.Drawing.Size(207, 9);
			this.MASTER_Track.TabIndex = 13;
			this.MASTER_Track.Value = 50;
			this.MASTER_Track.ValueChanged += new System.EventHandler(this.VISTA_ValueChanged);
			// 
			// VERT_03
			// 
			this.VERT_03.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.VERT_03.Location = new System.Drawing.Point(23, 42);
			this.VERT_03.Margin = new System.Windows.Forms.Padding(0);
			this.VERT_03.Maximum = 100;
			this.VERT_03.Minimum = 0;
			this.VERT_03.Name = "VERT_03";
			this.VERT_03.Size = new System.Drawing.Size(12, 160);
			this.VERT_03.TabIndex = 1;
			this.VERT_03.Value = 50;
			// 
			// HORZ_03
			// 
			this.HORZ_03.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.HORZ_03.Location = new System.Drawing.Point(1, 9);
			this.HORZ_03.Margin = new System.Windows.Forms.Padding(0);
			this.HORZ_03.Maximum = 100;
			this.HORZ_03.Minimum = 0;
			this.HORZ_03.Name = "HORZ_03";
			this.HORZ_03.Size = new System.Drawing.Size(56, 12);
			this.HORZ_03.TabIndex = 0;
			this.HORZ_03.Value = 50;
			// 
			// VERT_02
			// 
			this.VERT_02.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.VERT_02.Location = new System.Drawing.Point(23, 42);
			this.VERT_02.Margin = new System.Windows.Forms.Padding(0);
			this.VERT_02.Maximum = 0;
			this.VERT_02.Minimum = 100;
			this.VERT_02.Name = "VERT_02";
			this.VERT_02.Size = new System.Drawing.Size(12, 160);
			this.VERT_02.TabIndex = 1;
			this.VERT_02.Value = 50;
			// 
			// HORZ_02
			// 
			this.HORZ_02.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.HORZ_02.Location = new System.Drawing.Point(1, 9);
			this.HORZ_02.Margin = new System.Windows.Forms.Padding(0);
			this.HORZ_02.Maximum = 0;
			this.HORZ_02.Minimum = 100;
			this.HORZ_02.Name = "HORZ_02";
			this.HORZ_02.Size = new System.Drawing.Size(56, 12);
			this.HORZ_02.TabIndex = 0;
			this.HORZ_02.Value = 50;
			// 
			// VERT_01
			// 
			this.VERT_01.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.VERT_01.Location = new System.Drawing.Point(23, 42);
			this.VERT_01.Margin = new System.Windows.Forms.Padding(0);
			this.VERT_01.Maximum = 100;
			this.VERT_01.Minimum = 0;
			this.VERT_01.Name = "VERT_01";
			this.VERT_01.Size = new System.Drawing.Size(12, 160);
			this.VERT_01.TabIndex = 1;
			this.VERT_01.Value = 50;
			this.VERT_01.ValueChanged += new System.EventHandler(this.TRACK_ValueChanged);
			// 
			// HORZ_01
			// 
			this.HORZ_01.BackColor = System.Drawing.SystemColors.ActiveCaption;
			this.HORZ_01.Location = new System.Drawing.Point(1, 9);
			this.HORZ_01.Margin = new System.Windows.Forms.Padding(0);
			this.HORZ_01.Maximum = 100;
			this.HORZ_01.Minimum = 0;
			this.HORZ_01.Name = "HORZ_01";
			this.HORZ_01.Size = new System.Drawing.Size(56, 12);
			this.HORZ_01.TabIndex = 0;
			this.HORZ_01.Value = 50;
			this.HORZ_01.ValueChanged += new System.EventHandler(this.TRACK_ValueChanged);
			// 
			// MAIN_Form
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.Color.FromArgb(((int)(((byte)(18)))), ((int)(((byte)(24)))), ((int)(((byte)(32)))));
			this.ClientSize = new System.Drawing.Size(571, 326);
			this.Controls.Add(this.VISTA_Panel);
			this.Controls.Add(this.PANEL_03);
			this.Controls.Add(this.PANEL_02);
			this.Controls.Add(this.PANEL_01);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
			this.Name = "MAIN_Form";
			this.Text = "Custom trackbar";
			this.Load += new System.EventHandler(this.MAIN_Load);
			this.PANEL_01.ResumeLayout(false);
			this.PANEL_01.PerformLayout();
			this.PANEL_02.ResumeLayout(false);
			this.PANEL_03.ResumeLayout(false);
			this.VISTA_Panel.ResumeLayout(false);
			this.VISTA_Panel.PerformLayout();
			this.ResumeLayout(false);

		}

		#endregion
		private System.Windows.Forms.Panel PANEL_01;
		private SK_TRACK HORZ_01;
		private SK_TRACK VERT_01;
		private System.Windows.Forms.Panel PANEL_02;
		private SK_TRACK VERT_02;
		private SK_TRACK HORZ_02;
		private System.Windows.Forms.Panel PANEL_03;
		private SK_TRACK VERT_03;
		private SK_TRACK HORZ_03;
		private VISTA_Track TRACK_80;
		private VISTA_Track MASTER_Track;
		private System.Windows.Forms.Panel VISTA_Panel;
		private VISTA_Track TRACK_14K;
		private VISTA_Track TRACK_12K;
		private VISTA_Track TRACK_10K;
		private VISTA_Track TRACK_6K;
		private VISTA_Track TRACK_3K;
		private VISTA_Track TRACK_1K;
		private VISTA_Track TRACK_600;
		private VISTA_Track TRACK_310;
		private VISTA_Track TRACK_170;
		private System.Windows.Forms.Label LABEL_310;
		private System.Windows.Forms.Label LABEL_170;
		private System.Windows.Forms.Label LABEL_80;
		private System.Windows.Forms.Label LABEL_1K;
		private System.Windows.Forms.Label LABEL_600;
		private System.Windows.Forms.Label LABEL_14K;
		private System.Windows.Forms.Label LABEL_12K;
		private System.Windows.Forms.Label LABEL_10K;
		private System.Windows.Forms.Label LABEL_6K;
		private System.Windows.Forms.Label LABEL_3K;
		private System.Windows.Forms.Button BTN_Reset;
		private System.Windows.Forms.Label LABEL_Master;
	}
}
