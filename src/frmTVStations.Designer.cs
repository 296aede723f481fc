namespace DRALAVIA
{
	class frmTVStations : System.Windows.Forms.Form
	{
		public frmTVStations ()
		{
			InitializeComponent ();
		}

		//Form overrides dispose to clean up the component list.
		protected override void Dispose (bool Disposing)
		{
			if (Disposing) {
				if ((components != null)) {
					components.Dispose ();
				}
			}
			base.Dispose (Disposing);
		}

		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		public System.Windows.Forms.Button cmdOK;
		public System.Windows.Forms.CheckBox _chkNTSC_1;
		public System.Windows.Forms.CheckBox _chkNTSC_2;
		public System.Windows.Forms.CheckBox _chkNTSC_13;
		public System.Windows.Forms.CheckBox _chkNTSC_12;
		public System.Windows.Forms.CheckBox _chkNTSC_0;
		public System.Windows.Forms.CheckBox _chkNTSC_11;
		public System.Windows.Forms.CheckBox _chkNTSC_10;
		public System.Windows.Forms.CheckBox _chkNTSC_9;
		public System.Windows.Forms.CheckBox _chkNTSC_8;
		public System.Windows.Forms.CheckBox _chkNTSC_7;
		public System.Windows.Forms.CheckBox _chkNTSC_6;
		public System.Windows.Forms.CheckBox _chkNTSC_5;
		public System.Windows.Forms.CheckBox _chkNTSC_4;
		public System.Windows.Forms.CheckBox _chkNTSC_3;
		public System.Windows.Forms.GroupBox NTSC_VHFGroup;


		public System.Windows.Forms.CheckBox _chkNTSC_14;
		public System.Windows.Forms.CheckBox _chkNTSC_15;
		public System.Windows.Forms.CheckBox _chkNTSC_16;
		public System.Windows.Forms.CheckBox _chkNTSC_17;
		public System.Windows.Forms.CheckBox _chkNTSC_18;
		public System.Windows.Forms.CheckBox _chkNTSC_19;
		public System.Windows.Forms.CheckBox _chkNTSC_20;
		public System.Windows.Forms.CheckBox _chkNTSC_21;
		public System.Windows.Forms.CheckBox _chkNTSC_22;
		public System.Windows.Forms.CheckBox _chkNTSC_23;
		public System.Windows.Forms.CheckBox _chkNTSC_24;
		public System.Windows.Forms.CheckBox _chkNTSC_25;
		public System.Windows.Forms.CheckBox _chkNTSC_26;
		public System.Windows.Forms.CheckBox _chkNTSC_27;
		public System.Windows.Forms.CheckBox _chkNTSC_28;
		public System.Windows.Forms.CheckBox _chkNTSC_29;
		public System.Windows.Forms.CheckBox _chkNTSC_30;
		public System.Windows.Forms.CheckBox _chkNTSC_31;
		public System.Windows.Forms.CheckBox _chkNTSC_32;
		public System.Windows.Forms.CheckBox _chkNTSC_33;
		public System.Windows.Forms.CheckBox _chkNTSC_34;
		public System.Windows.Forms.CheckBox _chkNTSC_35;
		public System.Windows.Forms.CheckBox _chkNTSC_36;
		public System.Windows.Forms.CheckBox _chkNTSC_37;
		public System.Windows.Forms.CheckBox _chkNTSC_38;
		public System.Windows.Forms.CheckBox _chkNTSC_39;
		public System.Windows.Forms.CheckBox _chkNTSC_40;
		public System.Windows.Forms.CheckBox _chkNTSC_41;
		public System.Windows.Forms.CheckBox _chkNTSC_42;
		public System.Windows.Forms.CheckBox _chkNTSC_43;
		public System.Windows.Forms.CheckBox _chkNTSC_44;
		public System.Windows.Forms.CheckBox _chkNTSC_45;
		public System.Windows.Forms.CheckBox _chkNTSC_46;
		public System.Windows.Forms.CheckBox _chkNTSC_47;
		public System.Windows.Forms.CheckBox _chkNTSC_48;
		public System.Windows.Forms.CheckBox _chkNTSC_49;
		public System.Windows.Forms.CheckBox _chkNTSC_50;
		public System.Windows.Forms.CheckBox _chkNTSC_51;
		public System.Windows.Forms.CheckBox _chkNTSC_52;
		public System.Windows.Forms.CheckBox _chkNTSC_53;
		public System.Windows.Forms.CheckBox _chkNTSC_54;
		public System.Windows.Forms.CheckBox _chkNTSC_55;
		public System.Windows.Forms.CheckBox _chkNTSC_56;
		public System.Windows.Forms.CheckBox _chkNTSC_57;
		public System.Windows.Forms.CheckBox _chkNTSC_58;
		public System.Windows.Forms.CheckBox _chkNTSC_59;
		public System.Windows.Forms.CheckBox _chkNTSC_60;
		public System.Windows.Forms.CheckBox _chkNTSC_61;
		public System.Windows.Forms.CheckBox _chkNTSC_62;
		public System.Windows.Forms.CheckBox _chkNTSC_63;
		public System.Windows.Forms.CheckBox _chkNTSC_64;
		public System.Windows.Forms.CheckBox _chkNTSC_65;
		public System.Windows.Forms.CheckBox _chkNTSC_66;
		public System.Windows.Forms.CheckBox _chkNTSC_67;
		public System.Windows.Forms.CheckBox _chkNTSC_68;
		public System.Windows.Forms.CheckBox _chkNTSC_69;
		public System.Windows.Forms.GroupBox NTSC_UHFGroup;
		public System.Windows.Forms.Button cmdClearNTSC;
		public System.Windows.Forms.TabPage _sstTVStations_TabPage0;


		public System.Windows.Forms.CheckBox _chkDTV_2;
		public System.Windows.Forms.CheckBox _chkDTV_3;
		public System.Windows.Forms.CheckBox _chkDTV_4;
		public System.Windows.Forms.CheckBox _chkDTV_5;
		public System.Windows.Forms.CheckBox _chkDTV_6;
		public System.Windows.Forms.CheckBox _chkDTV_7;
		public System.Windows.Forms.CheckBox _chkDTV_8;
		public System.Windows.Forms.CheckBox _chkDTV_9;
		public System.Windows.Forms.CheckBox _chkDTV_10;
		public System.Windows.Forms.CheckBox _chkDTV_11;
		public System.Windows.Forms.CheckBox _chkDTV_12;
		public System.Windows.Forms.CheckBox _chkDTV_13;
		public System.Windows.Forms.GroupBox DTV_VHFGroup;
		public System.Windows.Forms.CheckBox _chkDTV_14;
		public System.Windows.Forms.CheckBox _chkDTV_15;
		public System.Windows.Forms.CheckBox _chkDTV_16;
		public System.Windows.Forms.CheckBox _chkDTV_17;
		public System.Windows.Forms.CheckBox _chkDTV_18;
		public System.Windows.Forms.CheckBox _chkDTV_19;
		public System.Windows.Forms.CheckBox _chkDTV_20;
		public System.Windows.Forms.CheckBox _chkDTV_21;
		public System.Windows.Forms.CheckBox _chkDTV_22;
		public System.Windows.Forms.CheckBox _chkDTV_23;
		public System.Windows.Forms.CheckBox _chkDTV_24;
		public System.Windows.Forms.CheckBox _chkDTV_25;
		public System.Windows.Forms.CheckBox _chkDTV_26;
		public System.Windows.Forms.CheckBox _chkDTV_27;
		public System.Windows.Forms.CheckBox _chkDTV_28;
		public System.Windows.Forms.CheckBox _chkDTV_29;
		public System.Windows.Forms.CheckBox _chkDTV_30;
		public System.Windows.Forms.CheckBox _chkDTV_31;
		public System.Windows.Forms.CheckBox _chkDTV_32;
		public System.Windows.Forms.CheckBox _chkDTV_33;
		public System.Windows.Forms.CheckBox _chkDTV_34;
		public System.Windows.Forms.CheckBox _chkDTV_35;
		public System.Windows.Forms.CheckBox _chkDTV_36;
		public System.Windows.Forms.CheckBox _chkDTV_37;
		public System.Windows.Forms.CheckBox _chkDTV_38;
		public System.Windows.Forms.CheckBox _chkDTV_39;
		public System.Windows.Forms.CheckBox _chkDTV_40;
		public System.Windows.Forms.CheckBox _chkDTV_41;
		public System.Windows.Forms.CheckBox _chkDTV_42;
		public System.Windows.Forms.CheckBox _chkDTV_43;
		public System.Windows.Forms.CheckBox _chkDTV_44;
		public System.Windows.Forms.CheckBox _chkDTV_45;
		public System.Windows.Forms.CheckBox _chkDTV_46;
		public System.Windows.Forms.CheckBox _chkDTV_47;
		public System.Windows.Forms.CheckBox _chkDTV_48;
		public System.Windows.Forms.CheckBox _chkDTV_49;
		public System.Windows.Forms.CheckBox _chkDTV_50;
		public System.Windows.Forms.CheckBox _chkDTV_51;
		public System.Windows.Forms.CheckBox _chkDTV_52;
		public System.Windows.Forms.CheckBox _chkDTV_53;
		public System.Windows.Forms.CheckBox _chkDTV_54;
		public System.Windows.Forms.CheckBox _chkDTV_55;
		public System.Windows.Forms.CheckBox _chkDTV_56;
		public System.Windows.Forms.CheckBox _chkDTV_57;
		public System.Windows.Forms.CheckBox _chkDTV_58;
		public System.Windows.Forms.CheckBox _chkDTV_59;
		public System.Windows.Forms.CheckBox _chkDTV_60;
		public System.Windows.Forms.CheckBox _chkDTV_61;
		public System.Windows.Forms.CheckBox _chkDTV_62;
		public System.Windows.Forms.CheckBox _chkDTV_63;
		public System.Windows.Forms.CheckBox _chkDTV_64;
		public System.Windows.Forms.CheckBox _chkDTV_65;
		public System.Windows.Forms.CheckBox _chkDTV_66;
		public System.Windows.Forms.CheckBox _chkDTV_67;
		public System.Windows.Forms.CheckBox _chkDTV_68;
		public System.Windows.Forms.CheckBox _chkDTV_69;
		public System.Windows.Forms.GroupBox DTV_UHFGroup;
		public System.Windows.Forms.Button cmdClearDTV;
		public System.Windows.Forms.TabPage _sstTVStations_TabPage1;
		public System.Windows.Forms.TabControl sstTVStations;
		public System.Windows.Forms.Button cmdCancel;
		public System.Windows.Forms.Button cmdApply;
		internal System.Windows.Forms.HelpProvider HelpProvider1;
		internal System.Windows.Forms.ToolTip ttToolTip;
		public System.Windows.Forms.CheckBox _chkNTSC_14a;
		public System.Windows.Forms.CheckBox _chkNTSC_15a;
		public System.Windows.Forms.CheckBox _chkNTSC_16a;
		private static frmTVStations _DefaultInstance;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]private void InitializeComponent ()
		{
			this.components = new System.ComponentModel.Container ();
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager (typeof(frmTVStations));
			this.cmdOK = new System.Windows.Forms.Button ();
			this.sstTVStations = new System.Windows.Forms.TabControl ();
			this._sstTVStations_TabPage0 = new System.Windows.Forms.TabPage ();
			this.NTSC_VHFGroup = new System.Windows.Forms.GroupBox ();
			this._chkNTSC_16a = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_15a = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_14a = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_13 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_12 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_0 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_1 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_2 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_3 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_4 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_5 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_6 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_7 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_8 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_9 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_10 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_11 = new System.Windows.Forms.CheckBox ();
			this.NTSC_UHFGroup = new System.Windows.Forms.GroupBox ();
			this._chkNTSC_14 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_15 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_16 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_17 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_18 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_19 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_20 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_21 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_22 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_23 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_24 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_25 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_26 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_27 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_28 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_29 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_30 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_31 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_32 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_33 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_34 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_35 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_36 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_37 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_38 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_39 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_40 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_41 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_42 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_43 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_44 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_45 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_46 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_47 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_48 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_49 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_50 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_51 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_52 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_53 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_54 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_55 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_56 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_57 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_58 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_59 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_60 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_61 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_62 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_63 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_64 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_65 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_66 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_67 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_68 = new System.Windows.Forms.CheckBox ();
			this._chkNTSC_69 = new System.Windows.Forms.CheckBox ();
			this.cmdClearNTSC = new System.Windows.Forms.Button ();
			this._sstTVStations_TabPage1 = new System.Windows.Forms.TabPage ();
			this.DTV_VHFGroup = new System.Windows.Forms.GroupBox ();
			this._chkDTV_2 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_3 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_4 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_5 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_6 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_7 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_8 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_9 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_10 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_11 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_12 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_13 = new System.Windows.Forms.CheckBox ();
			this.DTV_UHFGroup = new System.Windows.Forms.GroupBox ();
			this._chkDTV_14 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_15 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_16 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_17 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_18 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_19 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_20 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_21 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_22 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_23 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_24 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_25 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_26 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_27 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_28 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_29 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_30 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_31 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_32 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_33 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_34 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_35 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_36 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_37 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_38 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_39 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_40 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_41 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_42 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_43 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_44 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_45 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_46 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_47 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_48 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_49 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_50 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_51 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_52 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_53 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_54 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_55 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_56 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_57 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_58 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_59 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_60 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_61 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_62 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_63 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_64 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_65 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_66 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_67 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_68 = new System.Windows.Forms.CheckBox ();
			this._chkDTV_69 = new System.Windows.Forms.CheckBox ();
			this.cmdClearDTV = new System.Windows.Forms.Button ();
			this.cmdCancel = new System.Windows.Forms.Button ();
			this.cmdApply = new System.Windows.Forms.Button ();
			this.HelpProvider1 = new System.Windows.Forms.HelpProvider ();
			this.ttToolTip = new System.Windows.Forms.ToolTip (this.components);
			this.sstTVStations.SuspendLayout ();
			this._sstTVStations_TabPage0.SuspendLayout ();
			this.NTSC_VHFGroup.SuspendLayout ();
			this.NTSC_UHFGroup.SuspendLayout ();
			this._sstTVStations_TabPage1.SuspendLayout ();
			this.DTV_VHFGroup.SuspendLayout ();
			this.DTV_UHFGroup.SuspendLayout ();
			this.SuspendLayout ();
			//
			//cmdOK
			//
			resources.ApplyResources (this.cmdOK, "cmdOK");
			this.cmdOK.BackColor = System.Drawing.SystemColors.Control;
			this.cmdOK.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdOK.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdOK.Name = "cmdOK";
			this.HelpProvider1.SetShowHelp (this.cmdOK, ((bool)(resources.GetObject ("cmdOK.ShowHelp"))));
			this.cmdOK.UseVisualStyleBackColor = false;
			this.cmdOK.Click += new System.EventHandler (this.cmdOK_Click);
			//
			//sstTVStations
			//
			this.sstTVStations.Controls.Add (this._sstTVStations_TabPage0);
			this.sstTVStations.Controls.Add (this._sstTVStations_TabPage1);
			resources.ApplyResources (this.sstTVStations, "sstTVStations");
			this.sstTVStations.Name = "sstTVStations";
			this.sstTVStations.SelectedIndex = 0;
			this.HelpProvider1.SetShowHelp (this.sstTVStations, ((bool)(resources.GetObject ("sstTVStations.ShowHelp"))));
			//
			//_sstTVStations_TabPage0
			//
			this._sstTVStations_TabPage0.Controls.Add (this.NTSC_VHFGroup);
			this._sstTVStations_TabPage0.Controls.Add (this.NTSC_UHFGroup);
			this._sstTVStations_TabPage0.Controls.Add (this.cmdClearNTSC);
			resources.ApplyResources (this._sstTVStations_TabPage0, "_sstTVStations_TabPage0");
			this._sstTVStations_TabPage0.Name = "_sstTVStations_TabPage0";
			this.HelpProvider1.SetShowHelp (this._sstTVStations_TabPage0, ((bool)(resources.GetObject ("_sstTVStations_TabPage0.ShowHelp"))));
			//
			//NTSC_VHFGroup
			//
			this.NTSC_VHFGroup.BackColor = System.Drawing.SystemColors.Control;
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_16a);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_15a);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_14a);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_13);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_12);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_0);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_1);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_2);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_3);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_4);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_5);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_6);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_7);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_8);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_9);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_10);
			this.NTSC_VHFGroup.Controls.Add (this._chkNTSC_11);
			this.NTSC_VHFGroup.FlatStyle = System.Windows.Forms.FlatStyle.System;
			resources.ApplyResources (this.NTSC_VHFGroup, "NTSC_VHFGroup");
			this.NTSC_VHFGroup.ForeColor = System.Drawing.SystemColors.ControlText;
			this.NTSC_VHFGroup.Name = "NTSC_VHFGroup";
			this.HelpProvider1.SetShowHelp (this.NTSC_VHFGroup, ((bool)(resources.GetObject ("NTSC_VHFGroup.ShowHelp"))));
			this.NTSC_VHFGroup.TabStop = false;
			//
			//_chkNTSC_16a
			//
			this._chkNTSC_16a.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_16a.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_16a, "_chkNTSC_16a");
			this._chkNTSC_16a.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_16a.Name = "_chkNTSC_16a";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_16a, ((bool)(resources.GetObject ("_chkNTSC_16a.ShowHelp"))));
			this._chkNTSC_16a.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_15a
			//
			this._chkNTSC_15a.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_15a.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_15a, "_chkNTSC_15a");
			this._chkNTSC_15a.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_15a.Name = "_chkNTSC_15a";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_15a, ((bool)(resources.GetObject ("_chkNTSC_15a.ShowHelp"))));
			this._chkNTSC_15a.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_14a
			//
			this._chkNTSC_14a.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_14a.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_14a, "_chkNTSC_14a");
			this._chkNTSC_14a.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_14a.Name = "_chkNTSC_14a";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_14a, ((bool)(resources.GetObject ("_chkNTSC_14a.ShowHelp"))));
			this._chkNTSC_14a.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_13
			//
			this._chkNTSC_13.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_13.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_13, "_chkNTSC_13");
			this._chkNTSC_13.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_13.Name = "_chkNTSC_13";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_13, ((bool)(resources.GetObject ("_chkNTSC_13.ShowHelp"))));
			this._chkNTSC_13.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_12
			//
			this._chkNTSC_12.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_12.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_12, "_chkNTSC_12");
			this._chkNTSC_12.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_12.Name = "_chkNTSC_12";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_12, ((bool)(resources.GetObject ("_chkNTSC_12.ShowHelp"))));
			this._chkNTSC_12.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_0
			//
			this._chkNTSC_0.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_0.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_0, "_chkNTSC_0");
			this._chkNTSC_0.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkNTSC_0.Name = "_chkNTSC_0";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_0, ((bool)(resources.GetObject ("_chkNTSC_0.ShowHelp"))));
			this._chkNTSC_0.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_1
			//
			this._chkNTSC_1.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_1.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_1, "_chkNTSC_1");
			this._chkNTSC_1.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkNTSC_1.Name = "_chkNTSC_1";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_1, ((bool)(resources.GetObject ("_chkNTSC_1.ShowHelp"))));
			this._chkNTSC_1.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_2
			//
			this._chkNTSC_2.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_2.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_2, "_chkNTSC_2");
			this._chkNTSC_2.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkNTSC_2.Name = "_chkNTSC_2";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_2, ((bool)(resources.GetObject ("_chkNTSC_2.ShowHelp"))));
			this._chkNTSC_2.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_3
			//
			this._chkNTSC_3.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_3.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_3, "_chkNTSC_3");
			this._chkNTSC_3.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkNTSC_3.Name = "_chkNTSC_3";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_3, ((bool)(resources.GetObject ("_chkNTSC_3.ShowHelp"))));
			this._chkNTSC_3.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_4
			//
			this._chkNTSC_4.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_4.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_4, "_chkNTSC_4");
			this._chkNTSC_4.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkNTSC_4.Name = "_chkNTSC_4";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_4, ((bool)(resources.GetObject ("_chkNTSC_4.ShowHelp"))));
			this._chkNTSC_4.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_5
			//
			this._chkNTSC_5.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_5.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_5, "_chkNTSC_5");
			this._chkNTSC_5.ForeColor = System.Drawing.Color.FromArgb (0, 128, 0);
			this._chkNTSC_5.Name = "_chkNTSC_5";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_5, ((bool)(resources.GetObject ("_chkNTSC_5.ShowHelp"))));
			this._chkNTSC_5.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_6
			//
			this._chkNTSC_6.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_6.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_6, "_chkNTSC_6");
			this._chkNTSC_6.ForeColor = System.Drawing.Color.FromArgb (0, 128, 0);
			this._chkNTSC_6.Name = "_chkNTSC_6";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_6, ((bool)(resources.GetObject ("_chkNTSC_6.ShowHelp"))));
			this._chkNTSC_6.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_7
			//
			this._chkNTSC_7.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_7.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_7, "_chkNTSC_7");
			this._chkNTSC_7.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_7.Name = "_chkNTSC_7";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_7, ((bool)(resources.GetObject ("_chkNTSC_7.ShowHelp"))));
			this._chkNTSC_7.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_8
			//
			this._chkNTSC_8.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_8.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_8, "_chkNTSC_8");
			this._chkNTSC_8.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_8.Name = "_chkNTSC_8";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_8, ((bool)(resources.GetObject ("_chkNTSC_8.ShowHelp"))));
			this._chkNTSC_8.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_9
			//
			this._chkNTSC_9.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_9.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_9, "_chkNTSC_9");
			this._chkNTSC_9.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_9.Name = "_chkNTSC_9";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_9, ((bool)(resources.GetObject ("_chkNTSC_9.ShowHelp"))));
			this._chkNTSC_9.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_10
			//
			this._chkNTSC_10.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_10.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_10, "_chkNTSC_10");
			this._chkNTSC_10.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_10.Name = "_chkNTSC_10";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_10, ((bool)(resources.GetObject ("_chkNTSC_10.ShowHelp"))));
			this._chkNTSC_10.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_11
			//
			this._chkNTSC_11.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_11.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_11, "_chkNTSC_11");
			this._chkNTSC_11.ForeColor = System.Drawing.Color.Blue;
			this._chkNTSC_11.Name = "_chkNTSC_11";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_11, ((bool)(resources.GetObject ("_chkNTSC_11.ShowHelp"))));
			this._chkNTSC_11.UseVisualStyleBackColor = false;
			//
			//NTSC_UHFGroup
			//
			this.NTSC_UHFGroup.BackColor = System.Drawing.SystemColors.Control;
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_14);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_15);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_16);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_17);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_18);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_19);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_20);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_21);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_22);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_23);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_24);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_25);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_26);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_27);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_28);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_29);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_30);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_31);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_32);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_33);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_34);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_35);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_36);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_37);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_38);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_39);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_40);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_41);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_42);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_43);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_44);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_45);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_46);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_47);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_48);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_49);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_50);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_51);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_52);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_53);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_54);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_55);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_56);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_57);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_58);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_59);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_60);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_61);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_62);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_63);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_64);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_65);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_66);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_67);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_68);
			this.NTSC_UHFGroup.Controls.Add (this._chkNTSC_69);
			this.NTSC_UHFGroup.FlatStyle = System.Windows.Forms.FlatStyle.System;
			resources.ApplyResources (this.NTSC_UHFGroup, "NTSC_UHFGroup");
			this.NTSC_UHFGroup.ForeColor = System.Drawing.SystemColors.ControlText;
			this.NTSC_UHFGroup.Name = "NTSC_UHFGroup";
			this.HelpProvider1.SetShowHelp (this.NTSC_UHFGroup, ((bool)(resources.GetObject ("NTSC_UHFGroup.ShowHelp"))));
			this.NTSC_UHFGroup.TabStop = false;
			//
			//_chkNTSC_14
			//
			this._chkNTSC_14.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_14.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_14, "_chkNTSC_14");
			this._chkNTSC_14.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_14.Name = "_chkNTSC_14";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_14, ((bool)(resources.GetObject ("_chkNTSC_14.ShowHelp"))));
			this._chkNTSC_14.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_15
			//
			this._chkNTSC_15.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_15.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_15, "_chkNTSC_15");
			this._chkNTSC_15.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_15.Name = "_chkNTSC_15";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_15, ((bool)(resources.GetObject ("_chkNTSC_15.ShowHelp"))));
			this._chkNTSC_15.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_16
			//
			this._chkNTSC_16.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_16.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_16, "_chkNTSC_16");
			this._chkNTSC_16.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_16.Name = "_chkNTSC_16";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_16, ((bool)(resources.GetObject ("_chkNTSC_16.ShowHelp"))));
			this._chkNTSC_16.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_17
			//
			this._chkNTSC_17.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_17.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_17, "_chkNTSC_17");
			this._chkNTSC_17.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_17.Name = "_chkNTSC_17";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_17, ((bool)(resources.GetObject ("_chkNTSC_17.ShowHelp"))));
			this._chkNTSC_17.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_18
			//
			this._chkNTSC_18.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_18.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_18, "_chkNTSC_18");
			this._chkNTSC_18.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_18.Name = "_chkNTSC_18";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_18, ((bool)(resources.GetObject ("_chkNTSC_18.ShowHelp"))));
			this._chkNTSC_18.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_19
			//
			this._chkNTSC_19.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_19.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_19, "_chkNTSC_19");
			this._chkNTSC_19.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_19.Name = "_chkNTSC_19";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_19, ((bool)(resources.GetObject ("_chkNTSC_19.ShowHelp"))));
			this._chkNTSC_19.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_20
			//
			this._chkNTSC_20.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_20.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_20, "_chkNTSC_20");
			this._chkNTSC_20.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_20.Name = "_chkNTSC_20";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_20, ((bool)(resources.GetObject ("_chkNTSC_20.ShowHelp"))));
			this._chkNTSC_20.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_21
			//
			this._chkNTSC_21.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_21.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_21, "_chkNTSC_21");
			this._chkNTSC_21.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_21.Name = "_chkNTSC_21";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_21, ((bool)(resources.GetObject ("_chkNTSC_21.ShowHelp"))));
			this._chkNTSC_21.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_22
			//
			this._chkNTSC_22.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_22.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_22, "_chkNTSC_22");
			this._chkNTSC_22.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_22.Name = "_chkNTSC_22";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_22, ((bool)(resources.GetObject ("_chkNTSC_22.ShowHelp"))));
			this._chkNTSC_22.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_23
			//
			this._chkNTSC_23.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_23.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_23, "_chkNTSC_23");
			this._chkNTSC_23.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_23.Name = "_chkNTSC_23";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_23, ((bool)(resources.GetObject ("_chkNTSC_23.ShowHelp"))));
			this._chkNTSC_23.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_24
			//
			this._chkNTSC_24.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_24.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_24, "_chkNTSC_24");
			this._chkNTSC_24.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_24.Name = "_chkNTSC_24";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_24, ((bool)(resources.GetObject ("_chkNTSC_24.ShowHelp"))));
			this._chkNTSC_24.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_25
			//
			this._chkNTSC_25.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_25.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_25, "_chkNTSC_25");
			this._chkNTSC_25.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_25.Name = "_chkNTSC_25";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_25, ((bool)(resources.GetObject ("_chkNTSC_25.ShowHelp"))));
			this._chkNTSC_25.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_26
			//
			this._chkNTSC_26.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_26.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_26, "_chkNTSC_26");
			this._chkNTSC_26.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_26.Name = "_chkNTSC_26";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_26, ((bool)(resources.GetObject ("_chkNTSC_26.ShowHelp"))));
			this._chkNTSC_26.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_27
			//
			this._chkNTSC_27.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_27.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_27, "_chkNTSC_27");
			this._chkNTSC_27.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_27.Name = "_chkNTSC_27";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_27, ((bool)(resources.GetObject ("_chkNTSC_27.ShowHelp"))));
			this._chkNTSC_27.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_28
			//
			this._chkNTSC_28.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_28.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_28, "_chkNTSC_28");
			this._chkNTSC_28.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_28.Name = "_chkNTSC_28";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_28, ((bool)(resources.GetObject ("_chkNTSC_28.ShowHelp"))));
			this._chkNTSC_28.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_29
			//
			this._chkNTSC_29.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_29.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_29, "_chkNTSC_29");
			this._chkNTSC_29.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_29.Name = "_chkNTSC_29";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_29, ((bool)(resources.GetObject ("_chkNTSC_29.ShowHelp"))));
			this._chkNTSC_29.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_30
			//
			this._chkNTSC_30.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_30.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_30, "_chkNTSC_30");
			this._chkNTSC_30.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_30.Name = "_chkNTSC_30";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_30, ((bool)(resources.GetObject ("_chkNTSC_30.ShowHelp"))));
			this._chkNTSC_30.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_31
			//
			this._chkNTSC_31.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_31.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_31, "_chkNTSC_31");
			this._chkNTSC_31.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_31.Name = "_chkNTSC_31";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_31, ((bool)(resources.GetObject ("_chkNTSC_31.ShowHelp"))));
			this._chkNTSC_31.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_32
			//
			this._chkNTSC_32.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_32.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_32, "_chkNTSC_32");
			this._chkNTSC_32.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_32.Name = "_chkNTSC_32";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_32, ((bool)(resources.GetObject ("_chkNTSC_32.ShowHelp"))));
			this._chkNTSC_32.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_33
			//
			this._chkNTSC_33.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_33.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_33, "_chkNTSC_33");
			this._chkNTSC_33.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_33.Name = "_chkNTSC_33";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_33, ((bool)(resources.GetObject ("_chkNTSC_33.ShowHelp"))));
			this._chkNTSC_33.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_34
			//
			this._chkNTSC_34.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_34.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_34, "_chkNTSC_34");
			this._chkNTSC_34.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_34.Name = "_chkNTSC_34";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_34, ((bool)(resources.GetObject ("_chkNTSC_34.ShowHelp"))));
			this._chkNTSC_34.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_35
			//
			this._chkNTSC_35.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_35.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_35, "_chkNTSC_35");
			this._chkNTSC_35.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_35.Name = "_chkNTSC_35";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_35, ((bool)(resources.GetObject ("_chkNTSC_35.ShowHelp"))));
			this._chkNTSC_35.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_36
			//
			this._chkNTSC_36.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_36.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_36, "_chkNTSC_36");
			this._chkNTSC_36.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_36.Name = "_chkNTSC_36";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_36, ((bool)(resources.GetObject ("_chkNTSC_36.ShowHelp"))));
			this._chkNTSC_36.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_37
			//
			this._chkNTSC_37.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_37.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_37, "_chkNTSC_37");
			this._chkNTSC_37.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_37.Name = "_chkNTSC_37";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_37, ((bool)(resources.GetObject ("_chkNTSC_37.ShowHelp"))));
			this._chkNTSC_37.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_38
			//
			this._chkNTSC_38.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_38.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_38, "_chkNTSC_38");
			this._chkNTSC_38.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_38.Name = "_chkNTSC_38";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_38, ((bool)(resources.GetObject ("_chkNTSC_38.ShowHelp"))));
			this._chkNTSC_38.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_39
			//
			this._chkNTSC_39.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_39.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_39, "_chkNTSC_39");
			this._chkNTSC_39.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_39.Name = "_chkNTSC_39";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_39, ((bool)(resources.GetObject ("_chkNTSC_39.ShowHelp"))));
			this._chkNTSC_39.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_40
			//
			this._chkNTSC_40.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_40.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_40, "_chkNTSC_40");
			this._chkNTSC_40.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_40.Name = "_chkNTSC_40";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_40, ((bool)(resources.GetObject ("_chkNTSC_40.ShowHelp"))));
			this._chkNTSC_40.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_41
			//
			this._chkNTSC_41.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_41.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_41, "_chkNTSC_41");
			this._chkNTSC_41.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_41.Name = "_chkNTSC_41";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_41, ((bool)(resources.GetObject ("_chkNTSC_41.ShowHelp"))));
			this._chkNTSC_41.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_42
			//
			this._chkNTSC_42.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_42.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_42, "_chkNTSC_42");
			this._chkNTSC_42.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_42.Name = "_chkNTSC_42";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_42, ((bool)(resources.GetObject ("_chkNTSC_42.ShowHelp"))));
			this._chkNTSC_42.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_43
			//
			this._chkNTSC_43.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_43.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_43, "_chkNTSC_43");
			this._chkNTSC_43.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_43.Name = "_chkNTSC_43";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_43, ((bool)(resources.GetObject ("_chkNTSC_43.ShowHelp"))));
			this._chkNTSC_43.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_44
			//
			this._chkNTSC_44.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_44.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_44, "_chkNTSC_44");
			this._chkNTSC_44.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_44.Name = "_chkNTSC_44";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_44, ((bool)(resources.GetObject ("_chkNTSC_44.ShowHelp"))));
			this._chkNTSC_44.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_45
			//
			this._chkNTSC_45.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_45.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_45, "_chkNTSC_45");
			this._chkNTSC_45.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_45.Name = "_chkNTSC_45";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_45, ((bool)(resources.GetObject ("_chkNTSC_45.ShowHelp"))));
			this._chkNTSC_45.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_46
			//
			this._chkNTSC_46.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_46.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_46, "_chkNTSC_46");
			this._chkNTSC_46.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_46.Name = "_chkNTSC_46";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_46, ((bool)(resources.GetObject ("_chkNTSC_46.ShowHelp"))));
			this._chkNTSC_46.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_47
			//
			this._chkNTSC_47.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_47.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_47, "_chkNTSC_47");
			this._chkNTSC_47.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_47.Name = "_chkNTSC_47";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_47, ((bool)(resources.GetObject ("_chkNTSC_47.ShowHelp"))));
			this._chkNTSC_47.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_48
			//
			this._chkNTSC_48.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_48.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_48, "_chkNTSC_48");
			this._chkNTSC_48.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_48.Name = "_chkNTSC_48";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_48, ((bool)(resources.GetObject ("_chkNTSC_48.ShowHelp"))));
			this._chkNTSC_48.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_49
			//
			this._chkNTSC_49.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_49.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_49, "_chkNTSC_49");
			this._chkNTSC_49.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_49.Name = "_chkNTSC_49";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_49, ((bool)(resources.GetObject ("_chkNTSC_49.ShowHelp"))));
			this._chkNTSC_49.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_50
			//
			this._chkNTSC_50.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_50.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_50, "_chkNTSC_50");
			this._chkNTSC_50.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_50.Name = "_chkNTSC_50";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_50, ((bool)(resources.GetObject ("_chkNTSC_50.ShowHelp"))));
			this._chkNTSC_50.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_51
			//
			this._chkNTSC_51.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_51.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_51, "_chkNTSC_51");
			this._chkNTSC_51.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_51.Name = "_chkNTSC_51";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_51, ((bool)(resources.GetObject ("_chkNTSC_51.ShowHelp"))));
			this._chkNTSC_51.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_52
			//
			this._chkNTSC_52.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_52.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_52, "_chkNTSC_52");
			this._chkNTSC_52.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_52.Name = "_chkNTSC_52";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_52, ((bool)(resources.GetObject ("_chkNTSC_52.ShowHelp"))));
			this._chkNTSC_52.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_53
			//
			this._chkNTSC_53.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_53.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_53, "_chkNTSC_53");
			this._chkNTSC_53.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_53.Name = "_chkNTSC_53";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_53, ((bool)(resources.GetObject ("_chkNTSC_53.ShowHelp"))));
			this._chkNTSC_53.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_54
			//
			this._chkNTSC_54.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_54.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_54, "_chkNTSC_54");
			this._chkNTSC_54.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_54.Name = "_chkNTSC_54";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_54, ((bool)(resources.GetObject ("_chkNTSC_54.ShowHelp"))));
			this._chkNTSC_54.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_55
			//
			this._chkNTSC_55.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_55.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_55, "_chkNTSC_55");
			this._chkNTSC_55.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_55.Name = "_chkNTSC_55";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_55, ((bool)(resources.GetObject ("_chkNTSC_55.ShowHelp"))));
			this._chkNTSC_55.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_56
			//
			this._chkNTSC_56.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_56.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_56, "_chkNTSC_56");
			this._chkNTSC_56.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_56.Name = "_chkNTSC_56";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_56, ((bool)(resources.GetObject ("_chkNTSC_56.ShowHelp"))));
			this._chkNTSC_56.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_57
			//
			this._chkNTSC_57.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_57.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_57, "_chkNTSC_57");
			this._chkNTSC_57.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_57.Name = "_chkNTSC_57";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_57, ((bool)(resources.GetObject ("_chkNTSC_57.ShowHelp"))));
			this._chkNTSC_57.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_58
			//
			this._chkNTSC_58.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_58.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_58, "_chkNTSC_58");
			this._chkNTSC_58.ForeColor = System.Drawing.Color.FromArgb (58, 0, 0);
			this._chkNTSC_58.Name = "_chkNTSC_58";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_58, ((bool)(resources.GetObject ("_chkNTSC_58.ShowHelp"))));
			this._chkNTSC_58.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_59
			//
			this._chkNTSC_59.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_59.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_59, "_chkNTSC_59");
			this._chkNTSC_59.ForeColor = System.Drawing.Color.Black;
			this._chkNTSC_59.Name = "_chkNTSC_59";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_59, ((bool)(resources.GetObject ("_chkNTSC_59.ShowHelp"))));
			this._chkNTSC_59.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_60
			//
			this._chkNTSC_60.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_60.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_60, "_chkNTSC_60");
			this._chkNTSC_60.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_60.Name = "_chkNTSC_60";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_60, ((bool)(resources.GetObject ("_chkNTSC_60.ShowHelp"))));
			this._chkNTSC_60.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_61
			//
			this._chkNTSC_61.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_61.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_61, "_chkNTSC_61");
			this._chkNTSC_61.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_61.Name = "_chkNTSC_61";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_61, ((bool)(resources.GetObject ("_chkNTSC_61.ShowHelp"))));
			this._chkNTSC_61.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_62
			//
			this._chkNTSC_62.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_62.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_62, "_chkNTSC_62");
			this._chkNTSC_62.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_62.Name = "_chkNTSC_62";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_62, ((bool)(resources.GetObject ("_chkNTSC_62.ShowHelp"))));
			this._chkNTSC_62.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_63
			//
			this._chkNTSC_63.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_63.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_63, "_chkNTSC_63");
			this._chkNTSC_63.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_63.Name = "_chkNTSC_63";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_63, ((bool)(resources.GetObject ("_chkNTSC_63.ShowHelp"))));
			this._chkNTSC_63.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_64
			//
			this._chkNTSC_64.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_64.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_64, "_chkNTSC_64");
			this._chkNTSC_64.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_64.Name = "_chkNTSC_64";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_64, ((bool)(resources.GetObject ("_chkNTSC_64.ShowHelp"))));
			this._chkNTSC_64.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_65
			//
			this._chkNTSC_65.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_65.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_65, "_chkNTSC_65");
			this._chkNTSC_65.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_65.Name = "_chkNTSC_65";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_65, ((bool)(resources.GetObject ("_chkNTSC_65.ShowHelp"))));
			this._chkNTSC_65.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_66
			//
			this._chkNTSC_66.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_66.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_66, "_chkNTSC_66");
			this._chkNTSC_66.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_66.Name = "_chkNTSC_66";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_66, ((bool)(resources.GetObject ("_chkNTSC_66.ShowHelp"))));
			this._chkNTSC_66.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_67
			//
			this._chkNTSC_67.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_67.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_67, "_chkNTSC_67");
			this._chkNTSC_67.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_67.Name = "_chkNTSC_67";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_67, ((bool)(resources.GetObject ("_chkNTSC_67.ShowHelp"))));
			this._chkNTSC_67.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_68
			//
			this._chkNTSC_68.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_68.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_68, "_chkNTSC_68");
			this._chkNTSC_68.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_68.Name = "_chkNTSC_68";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_68, ((bool)(resources.GetObject ("_chkNTSC_68.ShowHelp"))));
			this._chkNTSC_68.UseVisualStyleBackColor = false;
			//
			//_chkNTSC_69
			//
			this._chkNTSC_69.BackColor = System.Drawing.SystemColors.Control;
			this._chkNTSC_69.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkNTSC_69, "_chkNTSC_69");
			this._chkNTSC_69.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkNTSC_69.Name = "_chkNTSC_69";
			this.HelpProvider1.SetShowHelp (this._chkNTSC_69, ((bool)(resources.GetObject ("_chkNTSC_69.ShowHelp"))));
			this._chkNTSC_69.UseVisualStyleBackColor = false;
			//
			//cmdClearNTSC
			//
			this.cmdClearNTSC.BackColor = System.Drawing.SystemColors.Control;
			this.cmdClearNTSC.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this.cmdClearNTSC, "cmdClearNTSC");
			this.cmdClearNTSC.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdClearNTSC.Name = "cmdClearNTSC";
			this.HelpProvider1.SetShowHelp (this.cmdClearNTSC, ((bool)(resources.GetObject ("cmdClearNTSC.ShowHelp"))));
			this.cmdClearNTSC.UseVisualStyleBackColor = false;
			this.cmdClearNTSC.Click += new System.EventHandler (this.cmdClearNTSC_Click);
			//
			//_sstTVStations_TabPage1
			//
			this._sstTVStations_TabPage1.Controls.Add (this.DTV_VHFGroup);
			this._sstTVStations_TabPage1.Controls.Add (this.DTV_UHFGroup);
			this._sstTVStations_TabPage1.Controls.Add (this.cmdClearDTV);
			resources.ApplyResources (this._sstTVStations_TabPage1, "_sstTVStations_TabPage1");
			this._sstTVStations_TabPage1.Name = "_sstTVStations_TabPage1";
			this.HelpProvider1.SetShowHelp (this._sstTVStations_TabPage1, ((bool)(resources.GetObject ("_sstTVStations_TabPage1.ShowHelp"))));
			//
			//DTV_VHFGroup
			//
			this.DTV_VHFGroup.BackColor = System.Drawing.SystemColors.Control;
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_2);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_3);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_4);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_5);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_6);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_7);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_8);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_9);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_10);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_11);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_12);
			this.DTV_VHFGroup.Controls.Add (this._chkDTV_13);
			this.DTV_VHFGroup.FlatStyle = System.Windows.Forms.FlatStyle.System;
			resources.ApplyResources (this.DTV_VHFGroup, "DTV_VHFGroup");
			this.DTV_VHFGroup.ForeColor = System.Drawing.SystemColors.ControlText;
			this.DTV_VHFGroup.Name = "DTV_VHFGroup";
			this.HelpProvider1.SetShowHelp (this.DTV_VHFGroup, ((bool)(resources.GetObject ("DTV_VHFGroup.ShowHelp"))));
			this.DTV_VHFGroup.TabStop = false;
			//
			//_chkDTV_2
			//
			this._chkDTV_2.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_2.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_2, "_chkDTV_2");
			this._chkDTV_2.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkDTV_2.Name = "_chkDTV_2";
			this.HelpProvider1.SetShowHelp (this._chkDTV_2, ((bool)(resources.GetObject ("_chkDTV_2.ShowHelp"))));
			this._chkDTV_2.UseVisualStyleBackColor = false;
			//
			//_chkDTV_3
			//
			this._chkDTV_3.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_3.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_3, "_chkDTV_3");
			this._chkDTV_3.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkDTV_3.Name = "_chkDTV_3";
			this.HelpProvider1.SetShowHelp (this._chkDTV_3, ((bool)(resources.GetObject ("_chkDTV_3.ShowHelp"))));
			this._chkDTV_3.UseVisualStyleBackColor = false;
			//
			//_chkDTV_4
			//
			this._chkDTV_4.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_4.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_4, "_chkDTV_4");
			this._chkDTV_4.ForeColor = System.Drawing.Color.FromArgb (128, 0, 128);
			this._chkDTV_4.Name = "_chkDTV_4";
			this.HelpProvider1.SetShowHelp (this._chkDTV_4, ((bool)(resources.GetObject ("_chkDTV_4.ShowHelp"))));
			this._chkDTV_4.UseVisualStyleBackColor = false;
			//
			//_chkDTV_5
			//
			this._chkDTV_5.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_5.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_5, "_chkDTV_5");
			this._chkDTV_5.ForeColor = System.Drawing.Color.FromArgb (0, 128, 0);
			this._chkDTV_5.Name = "_chkDTV_5";
			this.HelpProvider1.SetShowHelp (this._chkDTV_5, ((bool)(resources.GetObject ("_chkDTV_5.ShowHelp"))));
			this._chkDTV_5.UseVisualStyleBackColor = false;
			//
			//_chkDTV_6
			//
			this._chkDTV_6.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_6.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_6, "_chkDTV_6");
			this._chkDTV_6.ForeColor = System.Drawing.Color.FromArgb (0, 128, 0);
			this._chkDTV_6.Name = "_chkDTV_6";
			this.HelpProvider1.SetShowHelp (this._chkDTV_6, ((bool)(resources.GetObject ("_chkDTV_6.ShowHelp"))));
			this._chkDTV_6.UseVisualStyleBackColor = false;
			//
			//_chkDTV_7
			//
			this._chkDTV_7.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_7.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_7, "_chkDTV_7");
			this._chkDTV_7.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_7.Name = "_chkDTV_7";
			this.HelpProvider1.SetShowHelp (this._chkDTV_7, ((bool)(resources.GetObject ("_chkDTV_7.ShowHelp"))));
			this._chkDTV_7.UseVisualStyleBackColor = false;
			//
			//_chkDTV_8
			//
			this._chkDTV_8.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_8.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_8, "_chkDTV_8");
			this._chkDTV_8.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_8.Name = "_chkDTV_8";
			this.HelpProvider1.SetShowHelp (this._chkDTV_8, ((bool)(resources.GetObject ("_chkDTV_8.ShowHelp"))));
			this._chkDTV_8.UseVisualStyleBackColor = false;
			//
			//_chkDTV_9
			//
			this._chkDTV_9.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_9.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_9, "_chkDTV_9");
			this._chkDTV_9.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_9.Name = "_chkDTV_9";
			this.HelpProvider1.SetShowHelp (this._chkDTV_9, ((bool)(resources.GetObject ("_chkDTV_9.ShowHelp"))));
			this._chkDTV_9.UseVisualStyleBackColor = false;
			//
			//_chkDTV_10
			//
			this._chkDTV_10.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_10.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_10, "_chkDTV_10");
			this._chkDTV_10.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_10.Name = "_chkDTV_10";
			this.HelpProvider1.SetShowHelp (this._chkDTV_10, ((bool)(resources.GetObject ("_chkDTV_10.ShowHelp"))));
			this._chkDTV_10.UseVisualStyleBackColor = false;
			//
			//_chkDTV_11
			//
			this._chkDTV_11.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_11.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_11, "_chkDTV_11");
			this._chkDTV_11.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_11.Name = "_chkDTV_11";
			this.HelpProvider1.SetShowHelp (this._chkDTV_11, ((bool)(resources.GetObject ("_chkDTV_11.ShowHelp"))));
			this._chkDTV_11.UseVisualStyleBackColor = false;
			//
			//_chkDTV_12
			//
			this._chkDTV_12.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_12.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_12, "_chkDTV_12");
			this._chkDTV_12.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_12.Name = "_chkDTV_12";
			this.HelpProvider1.SetShowHelp (this._chkDTV_12, ((bool)(resources.GetObject ("_chkDTV_12.ShowHelp"))));
			this._chkDTV_12.UseVisualStyleBackColor = false;
			//
			//_chkDTV_13
			//
			this._chkDTV_13.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_13.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_13, "_chkDTV_13");
			this._chkDTV_13.ForeColor = System.Drawing.Color.Blue;
			this._chkDTV_13.Name = "_chkDTV_13";
			this.HelpProvider1.SetShowHelp (this._chkDTV_13, ((bool)(resources.GetObject ("_chkDTV_13.ShowHelp"))));
			this._chkDTV_13.UseVisualStyleBackColor = false;
			//
			//DTV_UHFGroup
			//
			this.DTV_UHFGroup.BackColor = System.Drawing.SystemColors.Control;
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_14);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_15);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_16);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_17);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_18);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_19);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_20);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_21);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_22);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_23);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_24);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_25);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_26);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_27);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_28);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_29);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_30);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_31);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_32);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_33);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_34);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_35);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_36);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_37);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_38);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_39);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_40);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_41);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_42);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_43);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_44);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_45);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_46);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_47);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_48);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_49);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_50);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_51);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_52);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_53);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_54);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_55);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_56);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_57);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_58);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_59);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_60);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_61);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_62);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_63);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_64);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_65);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_66);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_67);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_68);
			this.DTV_UHFGroup.Controls.Add (this._chkDTV_69);
			this.DTV_UHFGroup.FlatStyle = System.Windows.Forms.FlatStyle.System;
			resources.ApplyResources (this.DTV_UHFGroup, "DTV_UHFGroup");
			this.DTV_UHFGroup.ForeColor = System.Drawing.SystemColors.ControlText;
			this.DTV_UHFGroup.Name = "DTV_UHFGroup";
			this.HelpProvider1.SetShowHelp (this.DTV_UHFGroup, ((bool)(resources.GetObject ("DTV_UHFGroup.ShowHelp"))));
			this.DTV_UHFGroup.TabStop = false;
			//
			//_chkDTV_14
			//
			this._chkDTV_14.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_14.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_14, "_chkDTV_14");
			this._chkDTV_14.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_14.Name = "_chkDTV_14";
			this.HelpProvider1.SetShowHelp (this._chkDTV_14, ((bool)(resources.GetObject ("_chkDTV_14.ShowHelp"))));
			this._chkDTV_14.UseVisualStyleBackColor = false;
			//
			//_chkDTV_15
			//
			this._chkDTV_15.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_15.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_15, "_chkDTV_15");
			this._chkDTV_15.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_15.Name = "_chkDTV_15";
			this.HelpProvider1.SetShowHelp (this._chkDTV_15, ((bool)(resources.GetObject ("_chkDTV_15.ShowHelp"))));
			this._chkDTV_15.UseVisualStyleBackColor = false;
			//
			//_chkDTV_16
			//
			this._chkDTV_16.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_16.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_16, "_chkDTV_16");
			this._chkDTV_16.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_16.Name = "_chkDTV_16";
			this.HelpProvider1.SetShowHelp (this._chkDTV_16, ((bool)(resources.GetObject ("_chkDTV_16.ShowHelp"))));
			this._chkDTV_16.UseVisualStyleBackColor = false;
			//
			//_chkDTV_17
			//
			this._chkDTV_17.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_17.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_17, "_chkDTV_17");
			this._chkDTV_17.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_17.Name = "_chkDTV_17";
			this.HelpProvider1.SetShowHelp (this._chkDTV_17, ((bool)(resources.GetObject ("_chkDTV_17.ShowHelp"))));
			this._chkDTV_17.UseVisualStyleBackColor = false;
			//
			//_chkDTV_18
			//
			this._chkDTV_18.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_18.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_18, "_chkDTV_18");
			this._chkDTV_18.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_18.Name = "_chkDTV_18";
			this.HelpProvider1.SetShowHelp (this._chkDTV_18, ((bool)(resources.GetObject ("_chkDTV_18.ShowHelp"))));
			this._chkDTV_18.UseVisualStyleBackColor = false;
			//
			//_chkDTV_19
			//
			this._chkDTV_19.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_19.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_19, "_chkDTV_19");
			this._chkDTV_19.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_19.Name = "_chkDTV_19";
			this.HelpProvider1.SetShowHelp (this._chkDTV_19, ((bool)(resources.GetObject ("_chkDTV_19.ShowHelp"))));
			this._chkDTV_19.UseVisualStyleBackColor = false;
			//
			//_chkDTV_20
			//
			this._chkDTV_20.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_20.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_20, "_chkDTV_20");
			this._chkDTV_20.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_20.Name = "_chkDTV_20";
			this.HelpProvider1.SetShowHelp (this._chkDTV_20, ((bool)(resources.GetObject ("_chkDTV_20.ShowHelp"))));
			this._chkDTV_20.UseVisualStyleBackColor = false;
			//
			//_chkDTV_21
			//
			this._chkDTV_21.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_21.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_21, "_chkDTV_21");
			this._chkDTV_21.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_21.Name = "_chkDTV_21";
			this.HelpProvider1.SetShowHelp (this._chkDTV_21, ((bool)(resources.GetObject ("_chkDTV_21.ShowHelp"))));
			this._chkDTV_21.UseVisualStyleBackColor = false;
			//
			//_chkDTV_22
			//
			this._chkDTV_22.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_22.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_22, "_chkDTV_22");
			this._chkDTV_22.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_22.Name = "_chkDTV_22";
			this.HelpProvider1.SetShowHelp (this._chkDTV_22, ((bool)(resources.GetObject ("_chkDTV_22.ShowHelp"))));
			this._chkDTV_22.UseVisualStyleBackColor = false;
			//
			//_chkDTV_23
			//
			this._chkDTV_23.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_23.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_23, "_chkDTV_23");
			this._chkDTV_23.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_23.Name = "_chkDTV_23";
			this.HelpProvider1.SetShowHelp (this._chkDTV_23, ((bool)(resources.GetObject ("_chkDTV_23.ShowHelp"))));
			this._chkDTV_23.UseVisualStyleBackColor = false;
			//
			//_chkDTV_24
			//
			this._chkDTV_24.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_24.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_24, "_chkDTV_24");
			this._chkDTV_24.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_24.Name = "_chkDTV_24";
			this.HelpProvider1.SetShowHelp (this._chkDTV_24, ((bool)(resources.GetObject ("_chkDTV_24.ShowHelp"))));
			this._chkDTV_24.UseVisualStyleBackColor = false;
			//
			//_chkDTV_25
			//
			this._chkDTV_25.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_25.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_25, "_chkDTV_25");
			this._chkDTV_25.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_25.Name = "_chkDTV_25";
			this.HelpProvider1.SetShowHelp (this._chkDTV_25, ((bool)(resources.GetObject ("_chkDTV_25.ShowHelp"))));
			this._chkDTV_25.UseVisualStyleBackColor = false;
			//
			//_chkDTV_26
			//
			this._chkDTV_26.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_26.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_26, "_chkDTV_26");
			this._chkDTV_26.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_26.Name = "_chkDTV_26";
			this.HelpProvider1.SetShowHelp (this._chkDTV_26, ((bool)(resources.GetObject ("_chkDTV_26.ShowHelp"))));
			this._chkDTV_26.UseVisualStyleBackColor = false;
			//
			//_chkDTV_27
			//
			this._chkDTV_27.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_27.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_27, "_chkDTV_27");
			this._chkDTV_27.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_27.Name = "_chkDTV_27";
			this.HelpProvider1.SetShowHelp (this._chkDTV_27, ((bool)(resources.GetObject ("_chkDTV_27.ShowHelp"))));
			this._chkDTV_27.UseVisualStyleBackColor = false;
			//
			//_chkDTV_28
			//
			this._chkDTV_28.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_28.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_28, "_chkDTV_28");
			this._chkDTV_28.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_28.Name = "_chkDTV_28";
			this.HelpProvider1.SetShowHelp (this._chkDTV_28, ((bool)(resources.GetObject ("_chkDTV_28.ShowHelp"))));
			this._chkDTV_28.UseVisualStyleBackColor = false;
			//
			//_chkDTV_29
			//
			this._chkDTV_29.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_29.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_29, "_chkDTV_29");
			this._chkDTV_29.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_29.Name = "_chkDTV_29";
			this.HelpProvider1.SetShowHelp (this._chkDTV_29, ((bool)(resources.GetObject ("_chkDTV_29.ShowHelp"))));
			this._chkDTV_29.UseVisualStyleBackColor = false;
			//
			//_chkDTV_30
			//
			this._chkDTV_30.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_30.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_30, "_chkDTV_30");
			this._chkDTV_30.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_30.Name = "_chkDTV_30";
			this.HelpProvider1.SetShowHelp (this._chkDTV_30, ((bool)(resources.GetObject ("_chkDTV_30.ShowHelp"))));
			this._chkDTV_30.UseVisualStyleBackColor = false;
			//
			//_chkDTV_31
			//
			this._chkDTV_31.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_31.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_31, "_chkDTV_31");
			this._chkDTV_31.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_31.Name = "_chkDTV_31";
			this.HelpProvider1.SetShowHelp (this._chkDTV_31, ((bool)(resources.GetObject ("_chkDTV_31.ShowHelp"))));
			this._chkDTV_31.UseVisualStyleBackColor = false;
			//
			//_chkDTV_32
			//
			this._chkDTV_32.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_32.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_32, "_chkDTV_32");
			this._chkDTV_32.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_32.Name = "_chkDTV_32";
			this.HelpProvider1.SetShowHelp (this._chkDTV_32, ((bool)(resources.GetObject ("_chkDTV_32.ShowHelp"))));
			this._chkDTV_32.UseVisualStyleBackColor = false;
			//
			//_chkDTV_33
			//
			this._chkDTV_33.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_33.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_33, "_chkDTV_33");
			this._chkDTV_33.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_33.Name = "_chkDTV_33";
			this.HelpProvider1.SetShowHelp (this._chkDTV_33, ((bool)(resources.GetObject ("_chkDTV_33.ShowHelp"))));
			this._chkDTV_33.UseVisualStyleBackColor = false;
			//
			//_chkDTV_34
			//
			this._chkDTV_34.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_34.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_34, "_chkDTV_34");
			this._chkDTV_34.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_34.Name = "_chkDTV_34";
			this.HelpProvider1.SetShowHelp (this._chkDTV_34, ((bool)(resources.GetObject ("_chkDTV_34.ShowHelp"))));
			this._chkDTV_34.UseVisualStyleBackColor = false;
			//
			//_chkDTV_35
			//
			this._chkDTV_35.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_35.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_35, "_chkDTV_35");
			this._chkDTV_35.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_35.Name = "_chkDTV_35";
			this.HelpProvider1.SetShowHelp (this._chkDTV_35, ((bool)(resources.GetObject ("_chkDTV_35.ShowHelp"))));
			this._chkDTV_35.UseVisualStyleBackColor = false;
			//
			//_chkDTV_36
			//
			this._chkDTV_36.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_36.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_36, "_chkDTV_36");
			this._chkDTV_36.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_36.Name = "_chkDTV_36";
			this.HelpProvider1.SetShowHelp (this._chkDTV_36, ((bool)(resources.GetObject ("_chkDTV_36.ShowHelp"))));
			this._chkDTV_36.UseVisualStyleBackColor = false;
			//
			//_chkDTV_37
			//
			this._chkDTV_37.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_37.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_37, "_chkDTV_37");
			this._chkDTV_37.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_37.Name = "_chkDTV_37";
			this.HelpProvider1.SetShowHelp (this._chkDTV_37, ((bool)(resources.GetObject ("_chkDTV_37.ShowHelp"))));
			this._chkDTV_37.UseVisualStyleBackColor = false;
			//
			//_chkDTV_38
			//
			this._chkDTV_38.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_38.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_38, "_chkDTV_38");
			this._chkDTV_38.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_38.Name = "_chkDTV_38";
			this.HelpProvider1.SetShowHelp (this._chkDTV_38, ((bool)(resources.GetObject ("_chkDTV_38.ShowHelp"))));
			this._chkDTV_38.UseVisualStyleBackColor = false;
			//
			//_chkDTV_39
			//
			this._chkDTV_39.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_39.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_39, "_chkDTV_39");
			this._chkDTV_39.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_39.Name = "_chkDTV_39";
			this.HelpProvider1.SetShowHelp (this._chkDTV_39, ((bool)(resources.GetObject ("_chkDTV_39.ShowHelp"))));
			this._chkDTV_39.UseVisualStyleBackColor = false;
			//
			//_chkDTV_40
			//
			this._chkDTV_40.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_40.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_40, "_chkDTV_40");
			this._chkDTV_40.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_40.Name = "_chkDTV_40";
			this.HelpProvider1.SetShowHelp (this._chkDTV_40, ((bool)(resources.GetObject ("_chkDTV_40.ShowHelp"))));
			this._chkDTV_40.UseVisualStyleBackColor = false;
			//
			//_chkDTV_41
			//
			this._chkDTV_41.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_41.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_41, "_chkDTV_41");
			this._chkDTV_41.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_41.Name = "_chkDTV_41";
			this.HelpProvider1.SetShowHelp (this._chkDTV_41, ((bool)(resources.GetObject ("_chkDTV_41.ShowHelp"))));
			this._chkDTV_41.UseVisualStyleBackColor = false;
			//
			//_chkDTV_42
			//
			this._chkDTV_42.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_42.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_42, "_chkDTV_42");
			this._chkDTV_42.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_42.Name = "_chkDTV_42";
			this.HelpProvider1.SetShowHelp (this._chkDTV_42, ((bool)(resources.GetObject ("_chkDTV_42.ShowHelp"))));
			this._chkDTV_42.UseVisualStyleBackColor = false;
			//
			//_chkDTV_43
			//
			this._chkDTV_43.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_43.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_43, "_chkDTV_43");
			this._chkDTV_43.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_43.Name = "_chkDTV_43";
			this.HelpProvider1.SetShowHelp (this._chkDTV_43, ((bool)(resources.GetObject ("_chkDTV_43.ShowHelp"))));
			this._chkDTV_43.UseVisualStyleBackColor = false;
			//
			//_chkDTV_44
			//
			this._chkDTV_44.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_44.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_44, "_chkDTV_44");
			this._chkDTV_44.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_44.Name = "_chkDTV_44";
			this.HelpProvider1.SetShowHelp (this._chkDTV_44, ((bool)(resources.GetObject ("_chkDTV_44.ShowHelp"))));
			this._chkDTV_44.UseVisualStyleBackColor = false;
			//
			//_chkDTV_45
			//
			this._chkDTV_45.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_45.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_45, "_chkDTV_45");
			this._chkDTV_45.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_45.Name = "_chkDTV_45";
			this.HelpProvider1.SetShowHelp (this._chkDTV_45, ((bool)(resources.GetObject ("_chkDTV_45.ShowHelp"))));
			this._chkDTV_45.UseVisualStyleBackColor = false;
			//
			//_chkDTV_46
			//
			this._chkDTV_46.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_46.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_46, "_chkDTV_46");
			this._chkDTV_46.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_46.Name = "_chkDTV_46";
			this.HelpProvider1.SetShowHelp (this._chkDTV_46, ((bool)(resources.GetObject ("_chkDTV_46.ShowHelp"))));
			this._chkDTV_46.UseVisualStyleBackColor = false;
			//
			//_chkDTV_47
			//
			this._chkDTV_47.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_47.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_47, "_chkDTV_47");
			this._chkDTV_47.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_47.Name = "_chkDTV_47";
			this.HelpProvider1.SetShowHelp (this._chkDTV_47, ((bool)(resources.GetObject ("_chkDTV_47.ShowHelp"))));
			this._chkDTV_47.UseVisualStyleBackColor = false;
			//
			//_chkDTV_48
			//
			this._chkDTV_48.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_48.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_48, "_chkDTV_48");
			this._chkDTV_48.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_48.Name = "_chkDTV_48";
			this.HelpProvider1.SetShowHelp (this._chkDTV_48, ((bool)(resources.GetObject ("_chkDTV_48.ShowHelp"))));
			this._chkDTV_48.UseVisualStyleBackColor = false;
			//
			//_chkDTV_49
			//
			this._chkDTV_49.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_49.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_49, "_chkDTV_49");
			this._chkDTV_49.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_49.Name = "_chkDTV_49";
			this.HelpProvider1.SetShowHelp (this._chkDTV_49, ((bool)(resources.GetObject ("_chkDTV_49.ShowHelp"))));
			this._chkDTV_49.UseVisualStyleBackColor = false;
			//
			//_chkDTV_50
			//
			this._chkDTV_50.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_50.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_50, "_chkDTV_50");
			this._chkDTV_50.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_50.Name = "_chkDTV_50";
			this.HelpProvider1.SetShowHelp (this._chkDTV_50, ((bool)(resources.GetObject ("_chkDTV_50.ShowHelp"))));
			this._chkDTV_50.UseVisualStyleBackColor = false;
			//
			//_chkDTV_51
			//
			this._chkDTV_51.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_51.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_51, "_chkDTV_51");
			this._chkDTV_51.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_51.Name = "_chkDTV_51";
			this.HelpProvider1.SetShowHelp (this._chkDTV_51, ((bool)(resources.GetObject ("_chkDTV_51.ShowHelp"))));
			this._chkDTV_51.UseVisualStyleBackColor = false;
			//
			//_chkDTV_52
			//
			this._chkDTV_52.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_52.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_52, "_chkDTV_52");
			this._chkDTV_52.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_52.Name = "_chkDTV_52";
			this.HelpProvider1.SetShowHelp (this._chkDTV_52, ((bool)(resources.GetObject ("_chkDTV_52.ShowHelp"))));
			this._chkDTV_52.UseVisualStyleBackColor = false;
			//
			//_chkDTV_53
			//
			this._chkDTV_53.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_53.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_53, "_chkDTV_53");
			this._chkDTV_53.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_53.Name = "_chkDTV_53";
			this.HelpProvider1.SetShowHelp (this._chkDTV_53, ((bool)(resources.GetObject ("_chkDTV_53.ShowHelp"))));
			this._chkDTV_53.UseVisualStyleBackColor = false;
			//
			//_chkDTV_54
			//
			this._chkDTV_54.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_54.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_54, "_chkDTV_54");
			this._chkDTV_54.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_54.Name = "_chkDTV_54";
			this.HelpProvider1.SetShowHelp (this._chkDTV_54, ((bool)(resources.GetObject ("_chkDTV_54.ShowHelp"))));
			this._chkDTV_54.UseVisualStyleBackColor = false;
			//
			//_chkDTV_55
			//
			this._chkDTV_55.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_55.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_55, "_chkDTV_55");
			this._chkDTV_55.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_55.Name = "_chkDTV_55";
			this.HelpProvider1.SetShowHelp (this._chkDTV_55, ((bool)(resources.GetObject ("_chkDTV_55.ShowHelp"))));
			this._chkDTV_55.UseVisualStyleBackColor = false;
			//
			//_chkDTV_56
			//
			this._chkDTV_56.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_56.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_56, "_chkDTV_56");
			this._chkDTV_56.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_56.Name = "_chkDTV_56";
			this.HelpProvider1.SetShowHelp (this._chkDTV_56, ((bool)(resources.GetObject ("_chkDTV_56.ShowHelp"))));
			this._chkDTV_56.UseVisualStyleBackColor = false;
			//
			//_chkDTV_57
			//
			this._chkDTV_57.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_57.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_57, "_chkDTV_57");
			this._chkDTV_57.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_57.Name = "_chkDTV_57";
			this.HelpProvider1.SetShowHelp (this._chkDTV_57, ((bool)(resources.GetObject ("_chkDTV_57.ShowHelp"))));
			this._chkDTV_57.UseVisualStyleBackColor = false;
			//
			//_chkDTV_58
			//
			this._chkDTV_58.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_58.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_58, "_chkDTV_58");
			this._chkDTV_58.ForeColor = System.Drawing.Color.FromArgb (58, 0, 0);
			this._chkDTV_58.Name = "_chkDTV_58";
			this.HelpProvider1.SetShowHelp (this._chkDTV_58, ((bool)(resources.GetObject ("_chkDTV_58.ShowHelp"))));
			this._chkDTV_58.UseVisualStyleBackColor = false;
			//
			//_chkDTV_59
			//
			this._chkDTV_59.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_59.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_59, "_chkDTV_59");
			this._chkDTV_59.ForeColor = System.Drawing.Color.Black;
			this._chkDTV_59.Name = "_chkDTV_59";
			this.HelpProvider1.SetShowHelp (this._chkDTV_59, ((bool)(resources.GetObject ("_chkDTV_59.ShowHelp"))));
			this._chkDTV_59.UseVisualStyleBackColor = false;
			//
			//_chkDTV_60
			//
			this._chkDTV_60.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_60.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_60, "_chkDTV_60");
			this._chkDTV_60.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_60.Name = "_chkDTV_60";
			this.HelpProvider1.SetShowHelp (this._chkDTV_60, ((bool)(resources.GetObject ("_chkDTV_60.ShowHelp"))));
			this._chkDTV_60.UseVisualStyleBackColor = false;
			//
			//_chkDTV_61
			//
			this._chkDTV_61.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_61.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_61, "_chkDTV_61");
			this._chkDTV_61.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_61.Name = "_chkDTV_61";
			this.HelpProvider1.SetShowHelp (this._chkDTV_61, ((bool)(resources.GetObject ("_chkDTV_61.ShowHelp"))));
			this._chkDTV_61.UseVisualStyleBackColor = false;
			//
			//_chkDTV_62
			//
			this._chkDTV_62.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_62.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_62, "_chkDTV_62");
			this._chkDTV_62.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_62.Name = "_chkDTV_62";
			this.HelpProvider1.SetShowHelp (this._chkDTV_62, ((bool)(resources.GetObject ("_chkDTV_62.ShowHelp"))));
			this._chkDTV_62.UseVisualStyleBackColor = false;
			//
			//_chkDTV_63
			//
			this._chkDTV_63.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_63.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_63, "_chkDTV_63");
			this._chkDTV_63.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_63.Name = "_chkDTV_63";
			this.HelpProvider1.SetShowHelp (this._chkDTV_63, ((bool)(resources.GetObject ("_chkDTV_63.ShowHelp"))));
			this._chkDTV_63.UseVisualStyleBackColor = false;
			//
			//_chkDTV_64
			//
			this._chkDTV_64.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_64.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_64, "_chkDTV_64");
			this._chkDTV_64.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_64.Name = "_chkDTV_64";
			this.HelpProvider1.SetShowHelp (this._chkDTV_64, ((bool)(resources.GetObject ("_chkDTV_64.ShowHelp"))));
			this._chkDTV_64.UseVisualStyleBackColor = false;
			//
			//_chkDTV_65
			//
			this._chkDTV_65.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_65.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_65, "_chkDTV_65");
			this._chkDTV_65.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_65.Name = "_chkDTV_65";
			this.HelpProvider1.SetShowHelp (this._chkDTV_65, ((bool)(resources.GetObject ("_chkDTV_65.ShowHelp"))));
			this._chkDTV_65.UseVisualStyleBackColor = false;
			//
			//_chkDTV_66
			//
			this._chkDTV_66.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_66.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_66, "_chkDTV_66");
			this._chkDTV_66.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_66.Name = "_chkDTV_66";
			this.HelpProvider1.SetShowHelp (this._chkDTV_66, ((bool)(resources.GetObject ("_chkDTV_66.ShowHelp"))));
			this._chkDTV_66.UseVisualStyleBackColor = false;
			//
			//_chkDTV_67
			//
			this._chkDTV_67.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_67.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_67, "_chkDTV_67");
			this._chkDTV_67.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_67.Name = "_chkDTV_67";
			this.HelpProvider1.SetShowHelp (this._chkDTV_67, ((bool)(resources.GetObject ("_chkDTV_67.ShowHelp"))));
			this._chkDTV_67.UseVisualStyleBackColor = false;
			//
			//_chkDTV_68
			//
			this._chkDTV_68.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_68.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_68, "_chkDTV_68");
			this._chkDTV_68.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_68.Name = "_chkDTV_68";
			this.HelpProvider1.SetShowHelp (this._chkDTV_68, ((bool)(resources.GetObject ("_chkDTV_68.ShowHelp"))));
			this._chkDTV_68.UseVisualStyleBackColor = false;
			//
			//_chkDTV_69
			//
			this._chkDTV_69.BackColor = System.Drawing.SystemColors.Control;
			this._chkDTV_69.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this._chkDTV_69, "_chkDTV_69");
			this._chkDTV_69.ForeColor = System.Drawing.Color.FromArgb (128, 0, 0);
			this._chkDTV_69.Name = "_chkDTV_69";
			this.HelpProvider1.SetShowHelp (this._chkDTV_69, ((bool)(resources.GetObject ("_chkDTV_69.ShowHelp"))));
			this._chkDTV_69.UseVisualStyleBackColor = false;
			//
			//cmdClearDTV
			//
			this.cmdClearDTV.BackColor = System.Drawing.SystemColors.Control;
			this.cmdClearDTV.Cursor = System.Windows.Forms.Cursors.Default;
			resources.ApplyResources (this.cmdClearDTV, "cmdClearDTV");
			this.cmdClearDTV.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdClearDTV.Name = "cmdClearDTV";
			this.HelpProvider1.SetShowHelp (this.cmdClearDTV, ((bool)(resources.GetObject ("cmdClearDTV.ShowHelp"))));
			this.cmdClearDTV.UseVisualStyleBackColor = false;
			this.cmdClearDTV.Click += new System.EventHandler (this.cmdClearDTV_Click);
			//
			//cmdCancel
			//
			resources.ApplyResources (this.cmdCancel, "cmdCancel");
			this.cmdCancel.BackColor = System.Drawing.SystemColors.Control;
			this.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdCancel.Name = "cmdCancel";
			this.HelpProvider1.SetShowHelp (this.cmdCancel, ((bool)(resources.GetObject ("cmdCancel.ShowHelp"))));
			this.cmdCancel.UseVisualStyleBackColor = false;
			this.cmdCancel.Click += new System.EventHandler (this.cmdCancel_Click);
			//
			//cmdApply
			//
			resources.ApplyResources (this.cmdApply, "cmdApply");
			this.cmdApply.BackColor = System.Drawing.SystemColors.Control;
			this.cmdApply.Cursor = System.Windows.Forms.Cursors.Default;
			this.cmdApply.ForeColor = System.Drawing.SystemColors.ControlText;
			this.cmdApply.Name = "cmdApply";
			this.HelpProvider1.SetShowHelp (this.cmdApply, ((bool)(resources.GetObject ("cmdApply.ShowHelp"))));
			this.cmdApply.UseVisualStyleBackColor = false;
			this.cmdApply.Click += new System.EventHandler (this.cmdApply_Click);
			//
			//frmTVStations
			//
			this.AcceptButton = this.cmdOK;
			resources.ApplyResources (this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Control;
			this.CancelButton = this.cmdCancel;
			this.ControlBox = false;
			this.Controls.Add (this.cmdApply);
			this.Controls.Add (this.cmdCancel);
			this.Controls.Add (this.cmdOK);
			this.Controls.Add (this.sstTVStations);
			this.Cursor = System.Windows.Forms.Cursors.Default;
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D;
			this.HelpProvider1.SetHelpKeyword (this, resources.GetString ("$this.HelpKeyword"));
			this.HelpProvider1.SetHelpNavigator (this, ((System.Windows.Forms.HelpNavigator)(resources.GetObject ("$this.HelpNavigator"))));
			this.HelpButton = true;
			this.Name = "frmTVStations";
			this.HelpProvider1.SetShowHelp (this, ((bool)(resources.GetObject ("$this.ShowHelp"))));
			this.ShowInTaskbar = false;
			this.Load += new System.EventHandler (this.frmTVStations_Load);
			this.sstTVStations.ResumeLayout (false);
			this._sstTVStations_TabPage0.ResumeLayout (false);
			this.NTSC_VHFGroup.ResumeLayout (false);
			this.NTSC_UHFGroup.ResumeLayout (false);
			this._sstTVStations_TabPage1.ResumeLayout (false);
			this.DTV_VHFGroup.ResumeLayout (false);
			this.DTV_UHFGroup.ResumeLayout (false);
			this.ResumeLayout (false);

		}

		public static frmTVStations DefaultInstance {
			get {
				if (_DefaultInstance == null) {
					_DefaultInstance = new frmTVStations ();
				}

				return _DefaultInstance;
			}

		}
		private void Store_Stations ()
		{
			System.Windows.Forms.GroupBox tmpGroupBox = DTV_VHFGroup;
			string strChannel = null;
			System.Windows.Forms.CheckBox chk = default(System.Windows.Forms.CheckBox);
			foreach (System.Windows.Forms.Control tmpLoopVar_chk in tmpGroupBox.Controls) {
				chk = (System.Windows.Forms.CheckBox)tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (chk.Checked) {
                    if (clsCoordination.GetSingleton().AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.PAL_Aus & strChannel == "09A") {
                        strChannel = "-2";
                    }
                    clsCoordination.GetSingleton().DTVCollection.Add(System.Convert.ToInt16(strChannel));
                }
				else {
                    clsCoordination.GetSingleton().DTVCollection.Remove(strChannel);
                }
            } // chk
            foreach (System.Windows.Forms.CheckBox tmpLoopVar_chk in DTV_UHFGroup.Controls) {
				chk = tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (chk.Checked) {
                    clsCoordination.GetSingleton().DTVCollection.Add(System.Convert.ToInt16(strChannel));
                }
				else {
                    clsCoordination.GetSingleton().DTVCollection.Remove(System.Convert.ToInt16(strChannel));
                }
            } // chk
            foreach (System.Windows.Forms.CheckBox tmpLoopVar_chk in NTSC_VHFGroup.Controls) {
				chk = tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (chk.Checked) {
                    if (clsCoordination.GetSingleton().AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.PAL_Aus & strChannel == "05A") {
                        strChannel = "-1";
                    }
                    clsCoordination.GetSingleton().NTSCCollection.Add(System.Convert.ToInt16(strChannel));
                }
				else if (strChannel == "14A") {
					//do nothing , leave this channel alone
				}
				else {
                    clsCoordination.GetSingleton().NTSCCollection.Remove(strChannel);
                }
            } // chk
            foreach (System.Windows.Forms.CheckBox tmpLoopVar_chk in NTSC_UHFGroup.Controls) {
				chk = tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (chk.Checked) {
                    clsCoordination.GetSingleton().NTSCCollection.Add(System.Convert.ToInt16(strChannel));
                }
				else {
                    clsCoordination.GetSingleton().NTSCCollection.Remove(System.Convert.ToInt16(strChannel));
                }
            } // chk
		}
		private void cmdOK_Click (System.Object eventSender, System.EventArgs eventArgs)
		{
			Store_Stations ();
			this.Hide ();
			this.Close ();
		}

		private void cmdClearDTV_Click (System.Object eventSender, System.EventArgs eventArgs)
		{
			System.Windows.Forms.CheckBox chkItem = default(System.Windows.Forms.CheckBox);
			foreach (object tmpLoopVar_chkItem in DTV_VHFGroup.Controls) {
				chkItem = (System.Windows.Forms.CheckBox)tmpLoopVar_chkItem;
				chkItem.Checked = false;
			}
			foreach (object tmpLoopVar_chkItem in DTV_UHFGroup.Controls) {
				chkItem = (System.Windows.Forms.CheckBox)tmpLoopVar_chkItem;
				chkItem.Checked = false;
			}
		}

		private void cmdClearNTSC_Click (System.Object eventSender, System.EventArgs eventArgs)
		{
			System.Windows.Forms.CheckBox chkItem = default(System.Windows.Forms.CheckBox);
			foreach (object tmpLoopVar_chkItem in NTSC_VHFGroup.Controls) {
				chkItem = (System.Windows.Forms.CheckBox)tmpLoopVar_chkItem;
				chkItem.Checked = false;
			}
			foreach (object tmpLoopVar_chkItem in NTSC_UHFGroup.Controls) {
				chkItem = (System.Windows.Forms.CheckBox)tmpLoopVar_chkItem;
				chkItem.Checked = false;
			}
		}

		private void Display_DTV ()
		{
			string strChannel = null;
			System.Windows.Forms.CheckBox chk = default(System.Windows.Forms.CheckBox);
			foreach (System.Windows.Forms.Control tmpLoopVar_chk in DTV_VHFGroup.Controls) {
				chk = (System.Windows.Forms.CheckBox)tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (clsCoordination.GetSingleton().DTVCollection.Channel_Exists(strChannel)) {
                    chk.Checked = true;
                }
				else {
                    chk.Checked = false;
                }
            } // chk
            foreach (System.Windows.Forms.CheckBox tmpLoopVar_chk in DTV_UHFGroup.Controls) {
				chk = tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (clsCoordination.GetSingleton().DTVCollection.Channel_Exists(strChannel)) {
					chk.Checked = true;
				}
				else {
					chk.Checked = false;
				}
			}// chk
		}

		private void Display_NTSC ()
		{
			string strChannel = null;
			System.Windows.Forms.CheckBox chk = default(System.Windows.Forms.CheckBox);
			foreach (System.Windows.Forms.Control tmpLoopVar_chk in NTSC_VHFGroup.Controls) {
				chk = (System.Windows.Forms.CheckBox)tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (clsCoordination.GetSingleton().NTSCCollection.Channel_Exists(strChannel)) {
                    chk.Checked = true;
                }
				else {
                    chk.Checked = false;
                }
            } // chk
            foreach (System.Windows.Forms.CheckBox tmpLoopVar_chk in NTSC_UHFGroup.Controls) {
				chk = tmpLoopVar_chk;
                strChannel = chk.Text.Substring(3);
                if (clsCoordination.GetSingleton().NTSCCollection.Channel_Exists(strChannel)) {
                    chk.Checked = true;
                }
				else {
                    chk.Checked = false;
                }
            } // chk
		}

		private void frmTVStations_Load (System.Object eventSender, System.EventArgs eventArgs)
		{
			HelpProvider1.HelpNamespace = Program.strHelpFileName;
			
            clsCoordination tmpCoordination = clsCoordination.GetSingleton();

            sstTVStations.TabPages[0].Text = tmpCoordination.AnalogBroadcastTypeName;
            sstTVStations.TabPages[1].Text = tmpCoordination.DigitalBroadcastTypeName;
            
			Populate_Tool_Tips ();

			Display_NTSC ();
			Display_DTV ();
		}

        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        private void cmdApply_Click(object sender, System.EventArgs e)
        {
            Store_Stations();
        }

        private void Populate_Tool_Tips()
        {

            //ATSC
            colDTV tmpChannelCollection = new colDTV(clsCoordination.GetSingleton().AnalogBroadcastType, clsCoordination.GetSingleton().DigitalBroadcastType);

            tmpChannelCollection = tmpChannelCollection.Get_All_Channels;

            Populate_Tool_Tips_DTV_VHF(tmpChannelCollection);
            Populate_Tool_Tips_DTV_UHF(tmpChannelCollection);

            tmpChannelCollection = null;

            //NTSC/PAL

            colNTSC tmpCollection = new colNTSC(clsCoordination.GetSingleton().AnalogBroadcastType);

            tmpCollection = tmpCollection.Get_All_Channels;


            Populate_Tool_Tips_NTSC_VHF(tmpCollection);
            Populate_Tool_Tips_NTSC_UHF(tmpCollection);
            
            tmpCollection = null;
            
        }
        
        private void Populate_Tool_Tips_DTV_VHF(colDTV tmpColDTV)
        {

            foreach (System.Windows.Forms.CheckBox tmpChk in DTV_VHFGroup.Controls)
            {
                string strChannel = tmpChk.Text.Substring(3);
                if (clsCoordination.GetSingleton().AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.PAL_Aus)
                {
                    if (strChannel == "10")
                    {
                        strChannel = "09A";
                    }
                    else if (strChannel == "11")
                    {
                        strChannel = "10";
                    }
                    else if (strChannel == "12")
                    {
                        strChannel = "11";
                    }
                    else if (strChannel == "13")
                    {
                        strChannel = "12";
                    }
                    tmpChk.Text = string.Format("Ch {0}", strChannel);
                }
                if (tmpColDTV.Channel_Exists(strChannel))
                {
                    clsDTV tmItem = tmpColDTV[strChannel];

                    this.ttToolTip.SetToolTip(tmpChk, tmItem.Lowbound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip01, new string(' ', 1)) + tmItem.Highbound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip02, new string(' ', 1)));
                    tmpChk.Enabled = true;
                    tmpChk.Visible = true;
                }
                else
                {
                    tmpChk.Enabled = false;
                    tmpChk.Visible = false;
                }
            }
        }

        private void Populate_Tool_Tips_DTV_UHF(colDTV tmpColDTV)
        {

            foreach (System.Windows.Forms.CheckBox tmpChk in DTV_UHFGroup.Controls)
            {
                string strChannel = tmpChk.Text.Substring(3);
                if (tmpColDTV.Channel_Exists(strChannel))
                {
                    clsDTV tmItem = tmpColDTV[strChannel];

                    this.ttToolTip.SetToolTip(tmpChk, tmItem.Lowbound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip01, new string(' ', 1)) + tmItem.Highbound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip02, new string(' ', 1)));
                    tmpChk.Enabled = true;
                    tmpChk.Visible = true;
                }
                else
                {
                    tmpChk.Enabled = false;
                    tmpChk.Visible = false;
                }
            }
        }

        private void Populate_Tool_Tips_NTSC_VHF(colNTSC tmpColNTSC)
        {

            foreach (System.Windows.Forms.CheckBox tmpChk in NTSC_VHFGroup.Controls)
            {
                string strChannel = tmpChk.Text.Substring(3);
                if (clsCoordination.GetSingleton().AnalogBroadcastType == clsCoordination.Analog_Broadcast_Type.PAL_Aus)
                {
                    if (strChannel == "06")
                    {
                        strChannel = "05A";
                    }
                    else if (strChannel == "07")
                    {
                        strChannel = "06";
                    }
                    else if (strChannel == "08")
                    {
                        strChannel = "07";
                    }
                    else if (strChannel == "09")
                    {
                        strChannel = "08";
                    }
                    else if (strChannel == "10")
                    {
                        strChannel = "09";
                    }
                    else if (strChannel == "11")
                    {
                        strChannel = "10";
                    }
                    else if (strChannel == "12")
                    {
                        strChannel = "11";
                    }
                    tmpChk.Text = string.Format("Ch {0}", strChannel);
                    this._chkNTSC_13.Left = this._chkNTSC_4.Left;

                    this._chkNTSC_14a.Left = this._chkNTSC_6.Left;
                    this._chkNTSC_15a.Left = this._chkNTSC_8.Left;
                    this._chkNTSC_16a.Left = this._chkNTSC_9.Left;
                }
                else
                {
                    this._chkNTSC_13.Left = this._chkNTSC_3.Left;

                    this._chkNTSC_14a.Left = this._chkNTSC_4.Left;
                    this._chkNTSC_15a.Left = this._chkNTSC_5.Left;
                    this._chkNTSC_16a.Left = this._chkNTSC_6.Left;
                }

                if (tmpColNTSC.Channel_Exists(strChannel))
                {
                    clsNTSC tmItem = tmpColNTSC[strChannel];

                    this.ttToolTip.SetToolTip(tmpChk, tmItem.LowBound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip01, new string(' ', 1)) + tmItem.HighBound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip02, new string(' ', 1)));
                    tmpChk.Enabled = true;
                    tmpChk.Visible = true;
                }
                else
                {
                    tmpChk.Enabled = false;
                    tmpChk.Visible = false;
                }
            }
        }

        private void Populate_Tool_Tips_NTSC_UHF(colNTSC tmpColNTSC)
        {

            foreach (System.Windows.Forms.CheckBox tmpChk in NTSC_UHFGroup.Controls)
            {
                string strChannel = tmpChk.Text.Substring(3);

                if (tmpColNTSC.Channel_Exists(System.Convert.ToInt32(strChannel)))
                {
                    clsNTSC tmItem = tmpColNTSC[strChannel];

                    this.ttToolTip.SetToolTip(tmpChk, tmItem.LowBound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip01, new string(' ', 1)) + tmItem.HighBound.ToString() + string.Format(DRALAVIA.Properties.Resources.frmtvstationsTtTooltip02, new string(' ', 1)));
                    tmpChk.Enabled = true;
                    tmpChk.Visible = true;
                }
                else
                {
                    tmpChk.Enabled = false;
                    tmpChk.Visible = false;
                }
            }
        }

	}
}
