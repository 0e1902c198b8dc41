/*
 * The main MDI window of a registry utility. A left-hand panel of buttons does five things: it
 * opens a finder child window, opens a jumper child window, launches regedit, exports the registry
 * to a .reg file, or imports one. A status-bar label reports each step. At load the form stays
 * hidden while startup checks run, and it ends the application if any check fails. It then applies
 * styling, gives the finder and scanning forms a static reference back to itself, and simulates a
 * click on the finder button so that window is open first. Click handlers are attached inside
 * property setters, so assigning a button in InitializeComponent is what wires its handler.
 */
using System;
using System.Collections;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.IO;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using DevComponents.DotNetBar;
using ldr;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using RegistryTools.My;
using W7MPCL;

namespace RegistryTools
{
	[DesignerGenerated]
	public class frmMain : Form
	{
		
		/// <summary>
		/// InitializeComponent never assigns this, so the null check in Dispose is what keeps
		/// disposal from failing.
		/// </summary>
		private IContainer components;

		
		[AccessedThroughProperty("SFDBackupReg")]
		private SaveFileDialog _SFDBackupReg;

		[AccessedThroughProperty("OFDRestoreRegistry")]
		private OpenFileDialog _OFDRestoreRegistry;

		[AccessedThroughProperty("PanelEx1")]
		private PanelEx _PanelEx1;

		[AccessedThroughProperty("ItemPanel1")]
		private ItemPanel _ItemPanel1;

		[AccessedThroughProperty("biRegistryFinder")]
		private ButtonItem _biRegistryFinder;

		[AccessedThroughProperty("biRegistryJumper")]
		private ButtonItem _biRegistryJumper;

		[AccessedThroughProperty("biRegistryEditor")]
		private ButtonItem _biRegistryEditor;

		[AccessedThroughProperty("biBackupRegistry")]
		private ButtonItem _biBackupRegistry;

		[AccessedThroughProperty("biRestoreRegistry")]
		private ButtonItem _biRestoreRegistry;

		[AccessedThroughProperty("BarStatus")]
		private Bar _BarStatus;

		[AccessedThroughProperty("liStatus")]
		private LabelItem _liStatus;

		[AccessedThroughProperty("ProgressBarItem1")]
		private ProgressBarItem _ProgressBarItem1;
		/// <summary>
		/// Kept so that repeated clicks reuse one child window; once the user closes that window it
		/// becomes disposed, and the click handler checks for that.
		/// </summary>
		private frmRegistryFinder objRegistryFinder;

		private frmRegistryJumper objRegistryJumper;

		/// <summary>
		/// Holds the file path picked in the most recent backup or restore dialog; both handlers
		/// overwrite it.
		/// </summary>
		private string strRegistryFile;

		public frmMain()
		{
			// The Load event is raised later, when the form is first shown, so it is fine to
			// subscribe before the controls exist.
			Load += new EventHandler(frmMain_Load);
			InitializeComponent();
		}

		[DebuggerNonUserCode]
		protected override void Dispose(bool disposing)
		{
			try
			{
				if (disposing && components != null)
				{
					components.Dispose();
				}
			}
			finally
			{
				base.Dispose(disposing);
			}
		}

		[DebuggerStepThrough]
		private void InitializeComponent()
		{
			ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(frmMain));
			SFDBackupReg = new SaveFileDialog();
			OFDRestoreRegistry = new OpenFileDialog();
			PanelEx1 = new PanelEx();
			ItemPanel1 = new ItemPanel();
			biRegistryFinder = new ButtonItem();
			biRegistryJumper = new ButtonItem();
			biRegistryEditor = new ButtonItem();
			biBackupRegistry = new ButtonItem();
			biRestoreRegistry = new ButtonItem();
			BarStatus = new Bar();
			liStatus = new LabelItem();
			ProgressBarItem1 = new ProgressBarItem();
			((ISupportInitialize)BarStatus).BeginInit();
			SuspendLayout();
			PanelEx1.CanvasColor = SystemColors.Control;
			PanelEx1.ColorSchemeStyle = eDotNetBarStyle.StyleManagerControlled;
			PanelEx1.Dock = DockStyle.Top;
			PanelEx1.Font = new Font("Segoe UI", 12f, FontStyle.Bold, GraphicsUnit.Point, 134);
			PanelEx1.Location = new Point(0, 0);
			PanelEx1.Name = "PanelEx1";
			PanelEx1.Size = new Size(767, 40);
			PanelEx1.Style.Alignment = StringAlignment.Center;
			PanelEx1.Style.BackColor1.ColorSchemePart = eColorSchemePart.PanelBackground;
			PanelEx1.Style.BackColor2.ColorSchemePart = eColorSchemePart.PanelBackground2;
			PanelEx1.Style.Border = eBorderType.SingleLine;
			PanelEx1.Style.BorderColor.ColorSchemePart = eColorSchemePart.PanelBorder;
			PanelEx1.Style.BorderSide = eBorderSide.Bottom;
			PanelEx1.Style.ForeColor.ColorSchemePart = eColorSchemePart.PanelText;
			PanelEx1.Style.GradientAngle = 90;
			PanelEx1.TabIndex = 51;
			PanelEx1.Text = "Operates your Registry easily using these tools.";
			ItemPanel1.BackColor = SystemColors.Window;
			ItemPanel1.BackgroundStyle.Class = "ItemPanel";
			ItemPanel1.BackgroundStyle.CornerType = eCornerType.Square;
			ItemPanel1.ContainerControlProcessDialogKey = true;
			ItemPanel1.Dock = DockStyle.Left;
			ItemPanel1.Items.AddRange(new BaseItem[]
			{
				biRegistryFinder,
				biRegistryJumper,
				biRegistryEditor,
				biBackupRegistry,
				biRestoreRegistry
			});
			ItemPanel1.ItemSpacing = 7;
			ItemPanel1.LayoutOrientation = eOrientation.Vertical;
			ItemPanel1.Location = new Point(0, 40);
			ItemPanel1.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			ItemPanel1.Name = "ItemPanel1";
			ItemPanel1.Size = new Size(155, 488);
			ItemPanel1.Style = eDotNetBarStyle.StyleManagerControlled;
			ItemPanel1.TabIndex = 52;
			biRegistryFinder.ButtonStyle = eButtonStyle.ImageAndText;
			biRegistryFinder.Image = (Image)componentResourceManager.GetObject("biRegistryFinder.Image");
			biRegistryFinder.ImageFixedSize = new Size(24, 24);
			biRegistryFinder.Name = "biRegistryFinder";
			biRegistryFinder.Text = "Registry Finder";
			biRegistryJumper.ButtonStyle = eButtonStyle.ImageAndText;
			biRegistryJumper.Image = (Image)componentResourceManager.GetObject("biRegistryJumper.Image");
			biRegistryJumper.ImageFixedSize = new Size(24, 24);
			biRegistryJumper.Name = "biRegistryJumper";
			biRegistryJumper.Text = "Registry Jumper";
			biRegistryEditor.ButtonStyle = eButtonStyle.ImageAndText;
			biRegistryEditor.Image = (Image)componentResourceManager.GetObject("biRegistryEditor.Image");
			biRegistryEditor.ImageFixedSize = new Size(24, 24);
			biRegistryEditor.Name = "biRegistryEditor";
			biRegistryEditor.Text = "Registry Editor";
			biBackupRegistry.BeginGroup = true;
			biBackupRegistry.ButtonStyle = eButtonStyle.ImageAndText;
			biBackupRegistry.Image = (Image)componentResourceManager.GetObject("biBackupRegistry.Image");
			biBackupRegistry.ImageFixedSize = new Size(24, 24);
			biBackupRegistry.Name = "biBackupRegistry";
			biBackupRegistry.Text = "Backup Registry";
			biBackupRegistry.Tooltip = "Резервирует весь реестр.";
			biRestoreRegistry.ButtonStyle = eButtonStyle.ImageAndText;
			biRestoreRegistry.Image = (Image)componentResourceManager.GetObject("biRestoreRegistry.Image");
			biRestoreRegistry.ImageFixedSize = new Size(24, 24);
			biRestoreRegistry.Name = "biRestoreRegistry";
			biRestoreRegistry.Text = "Restore Registry";
			biRestoreRegistry.Tooltip = "Восстанавливает Рееестр из файла .reg.";
			BarStatus.BarType = eBarType.StatusBar;
			BarStatus.Dock = DockStyle.Bottom;
			BarStatus.Font = new Font("Segoe UI", 9.5f, FontStyle.Regular, GraphicsUnit.Point, 134);
			BarStatus.Items.AddRange(new BaseItem[]
			{
				liStatus,
				ProgressBarItem1
			});
			BarStatus.Location = new Point(155, 508);
			BarStatus.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			BarStatus.Name = "BarStatus";
			BarStatus.Size = new Size(612, 20);
			BarStatus.Stretch = true;
			BarStatus.Style = eDotNetBarStyle.StyleManagerControlled;
			BarStatus.TabIndex = 53;
			BarStatus.TabStop = false;
			BarStatus.Text = "Bar1";
			liStatus.Name = "liStatus";
			liStatus.SingleLineColor = Color.Empty;
			liStatus.Stretch = true;
			liStatus.Width = 400;
			ProgressBarItem1.BackStyle.Class = "";
			ProgressBarItem1.BackStyle.CornerType = eCornerType.Square;
			ProgressBarItem1.ChunkGradientAngle = 0f;
			ProgressBarItem1.ItemAlignment = eItemAlignment.Far;
			ProgressBarItem1.MenuVisibility = eMenuVisibility.VisibleAlways;
			ProgressBarItem1.Name = "ProgressBarItem1";
			ProgressBarItem1.RecentlyUsed = false;
			ProgressBarItem1.Visible = false;
			ProgressBarItem1.Width = 200;
			base.AutoScaleDimensions = new SizeF(96f, 96f);
			base.AutoScaleMode = AutoScaleMode.Dpi;
			base.ClientSize = new Size(767, 528);
			Controls.Add(BarStatus);
			Controls.Add(ItemPanel1);
			Controls.Add(PanelEx1);
			Font = new Font("Segoe UI", 9.5f, FontStyle.Regular, GraphicsUnit.Point, 134);
			Icon = (Icon)componentResourceManager.GetObject("$this.Icon");
			base.IsMdiContainer = true;
			Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			base.Name = "frmMain";
			((ISupportInitialize)BarStatus).EndInit();
			ResumeLayout(false);
			ResourceLoader.LoadResources(this);
		}

		internal virtual SaveFileDialog SFDBackupReg
		{
			get
			{
				return _SFDBackupReg;
			}
			// Synchronized setters lock on the form instance, so two threads cannot swap the same
			// control at once.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_SFDBackupReg = value;
			}
		}

		internal virtual OpenFileDialog OFDRestoreRegistry
		{
			get
			{
				return _OFDRestoreRegistry;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_OFDRestoreRegistry = value;
			}
		}

		internal virtual PanelEx PanelEx1
		{
			get
			{
				return _PanelEx1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_PanelEx1 = value;
			}
		}

		internal virtual ItemPanel ItemPanel1
		{
			get
			{
				return _ItemPanel1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				// The old instance is unsubscribed before the new one is subscribed, so replacing
				// the panel neither leaves a handler on the discarded panel nor attaches it twice.
				if (_ItemPanel1 != null)
				{
					_ItemPanel1.ItemClick -= ItemPanel1_ItemClick;
				}
				_ItemPanel1 = value;
				if (_ItemPanel1 != null)
				{
					_ItemPanel1.ItemClick += ItemPanel1_ItemClick;
				}
			}
		}

		internal virtual ButtonItem biRegistryFinder
		{
			get
			{
				return _biRegistryFinder;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_biRegistryFinder != null)
				{
					_biRegistryFinder.Click -= biRegistryFinder_Click;
				}
				_biRegistryFinder = value;
				if (_biRegistryFinder != null)
				{
					_biRegistryFinder.Click += biRegistryFinder_Click;
				}
			}
		}

		internal virtual ButtonItem biRegistryJumper
		{
			get
			{
				return _biRegistryJumper;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_biRegistryJumper != null)
				{
					_biRegistryJumper.Click -= biRegistryJumper_Click;
				}
				_biRegistryJumper = value;
				if (_biRegistryJumper != null)
				{
					_biRegistryJumper.Click += biRegistryJumper_Click;
				}
			}
		}

		internal virtual ButtonItem biRegistryEditor
		{
			get
			{
				return _biRegistryEditor;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_biRegistryEditor != null)
				{
					_biRegistryEditor.Click -= biRegistryEditor_Click;
				}
				_biRegistryEditor = value;
				if (_biRegistryEditor != null)
				{
					_biRegistryEditor.Click += biRegistryEditor_Click;
				}
			}
		}

		internal virtual ButtonItem biBackupRegistry
		{
			get
			{
				return _biBackupRegistry;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_biBackupRegistry != null)
				{
					_biBackupRegistry.Click -= biBackupRegistry_Click;
				}
				_biBackupRegistry = value;
				if (_biBackupRegistry != null)
				{
					_biBackupRegistry.Click += biBackupRegistry_Click;
				}
			}
		}

		internal virtual ButtonItem biRestoreRegistry
		{
			get
			{
				return _biRestoreRegistry;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				if (_biRestoreRegistry != null)
				{
					_biRestoreRegistry.Click -= biRestoreRegistry_Click;
				}
				_biRestoreRegistry = value;
				if (_biRestoreRegistry != null)
				{
					_biRestoreRegistry.Click += biRestoreRegistry_Click;
				}
			}
		}

		internal virtual Bar BarStatus
		{
			get
			{
				return _BarStatus;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_BarStatus = value;
			}
		}

		internal virtual LabelItem liStatus
		{
			get
			{
				return _liStatus;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_liStatus = value;
			}
		}

		internal virtual ProgressBarItem ProgressBarItem1
		{
			get
			{
				return _ProgressBarItem1;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ProgressBarItem1 = value;
			}
		}

		[MethodImpl(MethodImplOptions.NoOptimization)]
		private void frmMain_Load(object sender, EventArgs e)
		{
			// The form is hidden while the startup checks run, so nothing shows if the application
			// is about to end.
			Visible = false;
			Text = MyProject.Application.Info.Title + " v" + MyProject.Application.Info.Version.Major + "." + MyProject.Application.Info.Version.Minor;
			// If any one of the three checks fails, the application ends here and the rest of this
			// method never runs.
			if (!DetectWindowsVersion.WindowsVersionOK() || InstanceRunning.InstanceRunning() || !RegisterPWDOK.RegisteredAndPasswordOK(this))
			{
				ProjectData.EndApp();
			}
			DotNetBarColorSchemeType.SetDotNetBarColorSchemeStyle(new StyleManager());
			FormSetting.SetMDIClientFlat(this);
			SetItemPanelImageSize();
			// These static references must be set before the finder window is created on the next
			// lines, so the child forms can reach this main form.
			frmScanning.objFrmMain = this;
			frmRegistryFinder.objFrmMain = this;
			// Runs the same handler a user click would, so the finder child window opens and the
			// status text is set at startup.
			biRegistryFinder.RaiseClick();
			FormSetting.SetFormHeightByScreenScale(this, true);
			Visible = true;
		}

		private void SetItemPanelImageSize()
		{
			DPI.SetItemPanelImageFixedSize(ItemPanel1);
		}

		private void biRegistryFinder_Click(object sender, EventArgs e)
		{
			// Only one finder window is open at a time. Later clicks bring the open one to the front.
			if (objRegistryFinder == null || objRegistryFinder.IsDisposed)
			{
				objRegistryFinder = new frmRegistryFinder();
				FormSetting.ShowMDIForm(objRegistryFinder, this);
			}
			else
			{
				objRegistryFinder.Activate();
			}
			liStatus.Text = "Поиски в реестре основываются на ключевом слове и списке областей поиска.";
		}

		private void biRegistryJumper_Click(object sender, EventArgs e)
		{
			// Only one jumper window is open at a time. Later clicks bring the open one to the front.
			if (objRegistryJumper == null || objRegistryJumper.IsDisposed)
			{
				objRegistryJumper = new frmRegistryJumper();
				FormSetting.ShowMDIForm(objRegistryJumper, this);
			}
			else
			{
				objRegistryJumper.Activate();
			}
			liStatus.Text = "Раскрывает реестр и расположение указанного ключа.";
		}

		private void biRegistryEditor_Click(object sender, EventArgs e)
		{
			try
			{
				using (Process process = new Process())
				{
					// Takes the parent of the system directory; for a system directory of
					// C:\Windows\System32 the path becomes C:\Windows\regedit.exe.
					process.StartInfo.FileName = Path.GetDirectoryName(Environment.SystemDirectory) + "\\regedit.exe";
					process.Start();
					// Blocks the UI thread for at most five seconds. Disposing the Process object
					// afterwards only releases the handle; regedit itself keeps running.
					process.WaitForExit(5000);
				}
			}
			catch (Exception ex)
			{
				// Any failure to start the program, such as a missing file, is reported in a
				// message box instead of escaping the click handler.
				ProjectData.SetProjectError(ex);
				MessageBox.Show(ex.Message);
				ProjectData.ClearProjectError();
			}
		}

		[MethodImpl(MethodImplOptions.NoOptimization)]
		private void biBackupRegistry_Click(object sender, EventArgs e)
		{
			SaveFileDialog saveFileDialog = SFDBackupReg;
			// The default name carries today's date as eight digits (yyyyMMdd), so backups made on
			// different days get different names.
			saveFileDialog.FileName = "BackupWholeRegistry(" + Strings.Format(DateAndTime.Now, "yyyyMMdd") + ")";
			saveFileDialog.OverwritePrompt = true;
			saveFileDialog.AddExtension = true;
			saveFileDialog.DefaultExt = "reg";
			saveFileDialog.Filter = "Registry File(*.reg)|*.reg";
			saveFileDialog.InitialDirectory = MyRegistry.RegistryPath;
			saveFileDialog.Title = MyProject.Application.Info.Title;
			// Any result other than Cancel starts the export.
			if (saveFileDialog.ShowDialog() != DialogResult.Cancel)
			{
				strRegistryFile = saveFileDialog.FileName;
				// The chosen folder is remembered, so the next backup or restore dialog opens in
				// it.
				MyRegistry.RegistryPath = Path.GetDirectoryName(strRegistryFile);
				liStatus.Text = "Реестр резервируется, ожидайте...";
				// Lets the status text repaint before the export, which runs on the UI thread and
				// blocks it.
				Application.DoEvents();
				Cursor = Cursors.WaitCursor;
				// The form is disabled while the export runs and re-enabled after either outcome.
				Enabled = false;
				// The boolean result chooses which status message appears and whether the user is
				// offered a look at the file.
				if (BackupRestoreRegistryKey.ExportRegKey(strRegistryFile, "", true))
				{
					liStatus.Text = "Создание копии всего реестра, успешно!";
					Application.DoEvents();
					DialogResult dialogResult = MessageBox.Show("Копия создана успешно, Вы хотите просмотреть резервную копию файла?", MyProject.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk);
					if (dialogResult == DialogResult.Yes)
					{
						// Quotes are removed from the path before it is wrapped in quotes, so it
						// stays a single argument; /select opens Explorer with that file
						// highlighted.
						Process.Start("explorer", "/e, /select, \"" + strRegistryFile.Replace("\"", "") + "\"");
					}
				}
				else
				{
					liStatus.Text = "Отказано в создании копии всего реестра!";
					Application.DoEvents();
				}
				Enabled = true;
				Cursor = Cursors.Default;
			}
		}

		[MethodImpl(MethodImplOptions.NoOptimization)]
		private void biRestoreRegistry_Click(object sender, EventArgs e)
		{
			OpenFileDialog openFileDialog = OFDRestoreRegistry;
			openFileDialog.Filter = "Registry File(*.reg)|*.reg";
			openFileDialog.Title = MyProject.Application.Info.Title;
			openFileDialog.InitialDirectory = MyRegistry.RegistryPath;
			// Unlike backup, only OK proceeds, the remembered folder is not updated, and the form
			// stays enabled during the import.
			if (openFileDialog.ShowDialog() == DialogResult.OK)
			{
				strRegistryFile = openFileDialog.FileName;
				liStatus.Text = "Восстановление реестра, ожидайте...";
				Application.DoEvents();
				Cursor = Cursors.WaitCursor;
				// The import's boolean result chooses the success or refusal status message; the
				// cursor is reset in both cases.
				if (BackupRestoreRegistryKey.ImportRegKey(strRegistryFile))
				{
					liStatus.Text = "Реестр был восстановлен!";
					Application.DoEvents();
				}
				else
				{
					liStatus.Text = "Отказано в восстановлении реестра!";
					Application.DoEvents();
				}
				Cursor = Cursors.Default;
			}
		}

		private void ItemPanel1_ItemClick(object sender, EventArgs e)
		{
			// Gives the panel a single selection: the clicked button is checked and every other
			// item is unchecked.
			if (sender is ButtonItem)
			{
				IEnumerator enumerator = default(IEnumerator);
				try
				{
					enumerator = ((CollectionBase)ItemPanel1.Items).GetEnumerator();
					while (enumerator.MoveNext())
					{
						// The cast holds because the panel is filled only with the five ButtonItem
						// instances added in InitializeComponent.
						ButtonItem buttonItem = (ButtonItem)enumerator.Current;
						if (buttonItem == (ButtonItem)sender)
						{
							buttonItem.Checked = true;
						}
						else
						{
							buttonItem.Checked = false;
						}
					}
				}
				finally
				{
					// Does what a foreach loop does when it finishes: the enumerator is disposed
					// only if it implements IDisposable.
					if (enumerator is IDisposable)
					{
						(enumerator as IDisposable).Dispose();
					}
				}
			}
		}
	}
}
