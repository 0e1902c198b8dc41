using W7MPCL;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using System.Drawing;

namespace RegistryTools
{
    [DesignerGenerated()]
    public partial class frmRegistryFinder : Form
    {

        // Form overrides dispose to clean up the component list.
        [DebuggerNonUserCode()]
        protected override void Dispose(bool disposing)
        {
            if (disposing && components is object)
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        // Required by the Windows Form Designer
        private System.ComponentModel.IContainer components;

        // NOTE: The following procedure is required by the Windows Form Designer
        // It can be modified using the Windows Form Designer.  
        // Do not modify it using the code editor.
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            components = new System.ComponentModel.Container();
            TabItem1 = new DevComponents.DotNetBar.TabItem(components);
            _chkSelectAll = new CheckBox();
            _chkSelectAll.Click += chkSelectAll_Click;
            SFDBackupReg = new SaveFileDialog();
            _GroupBox3 = new GroupBox();
            _chbConfig = new CheckBox();
            _chbUsers = new CheckBox();
            _chbLM = new CheckBox();
            _chbCU = new CheckBox();
            _chbCR = new CheckBox();
            _chkFullMatch = new CheckBox();
            _GroupBox2 = new GroupBox();
            _chkFindValue = new CheckBox();
            _chkFindValueName = new CheckBox();
            _chkFindKey = new CheckBox();
            _livRegistryFinder = new ListView();
            _livRegistryFinder.ItemChecked += livRegistryFinder_ItemChecked;
            _livRegistryFinder.SelectedIndexChanged += livRegistryFinder_SelectedIndexChanged;
            _CHMainKey = new ColumnHeader();
            _CHKey = new ColumnHeader();
            _CHValueName = new ColumnHeader();
            _CHValue = new ColumnHeader();
            _txtKeyword = new TextBox();
            _txtKeyword.TextChanged += txtKeyword_TextChanged;
            _Label2 = new Label();
            _Panel1 = new Panel();
            _btnXGoToRegistry = new DevComponents.DotNetBar.ButtonX();
            _btnXGoToRegistry.Click += btnXGoToRegistry_Click;
            _btnXDelete = new DevComponents.DotNetBar.ButtonX();
            _btnXDelete.Click += btnXDelete_Click;
            _btnXFind = new DevComponents.DotNetBar.ButtonX();
            _btnXFind.Click += btnXFind_Click;
            _GroupBox3.SuspendLayout();
            _GroupBox2.SuspendLayout();
            _Panel1.SuspendLayout();
            SuspendLayout();
            // 
            // TabItem1
            // 
            TabItem1.Name = "TabItem1";
            TabItem1.Text = "驱动器";
            // 
            // chkSelectAll
            // 
            _chkSelectAll.Anchor = AnchorStyles.Bottom | AnchorStyles.Left;
            _chkSelectAll.AutoSize = true;
            _chkSelectAll.Checked = true;
            _chkSelectAll.CheckState = CheckState.Checked;
            _chkSelectAll.Location = new Point(8, 10);
            _chkSelectAll.Name = "chkSelectAll";
            _chkSelectAll.Size = new Size(79, 21);
            _chkSelectAll.TabIndex = 11;
            _chkSelectAll.Text = "Select All";
            _chkSelectAll.UseVisualStyleBackColor = true;
            // 
            // _GroupBox3
            // 
            _GroupBox3.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            _GroupBox3.Controls.Add(_chbConfig);
            _GroupBox3.Controls.Add(_chbUsers);
            _GroupBox3.Controls.Add(_chbLM);
            _GroupBox3.Controls.Add(_chbCU);
            _GroupBox3.Controls.Add(_chbCR);
            _GroupBox3.Location = new Point(11, 67);
            _GroupBox3.Name = "GroupBox3";
            _GroupBox3.Size = new Size(584, 77);
            _GroupBox3.TabIndex = 3;
            _GroupBox3.TabStop = false;
            _GroupBox3.Text = "Search Range";
            // 
            // chbConfig
            // 
            _chbConfig.AutoSize = true;
            _chbConfig.Checked = true;
            _chbConfig.CheckState = CheckState.Checked;
            _chbConfig.Location = new Point(211, 49);
            _chbConfig.Name = "chbConfig";
            _chbConfig.Size = new Size(171, 21);
            _chbConfig.TabIndex = 4;
            _chbConfig.Text = "HKEY_CURRENT_CONFIG";
            _chbConfig.UseVisualStyleBackColor = true;
            // 
            // chbUsers
            // 
            _chbUsers.AutoSize = true;
            _chbUsers.Checked = true;
            _chbUsers.CheckState = CheckState.Checked;
            _chbUsers.Location = new Point(28, 49);
            _chbUsers.Name = "chbUsers";
            _chbUsers.Size = new Size(101, 21);
            _chbUsers.TabIndex = 3;
            _chbUsers.Text = "HKEY_USERS";
            _chbUsers.UseVisualStyleBackColor = true;
            // 
            // chbLM
            // 
            _chbLM.AutoSize = true;
            _chbLM.Checked = true;
            _chbLM.CheckState = CheckState.Checked;
            _chbLM.Location = new Point(395, 24);
            _chbLM.Name = "chbLM";
            _chbLM.Size = new Size(163, 21);
            _chbLM.TabIndex = 2;
            _chbLM.Text = "HKEY_LOCAL_MACHINE";
            _chbLM.UseVisualStyleBackColor = true;
            // 
            // chbCU
            // 
            _chbCU.AutoSize = true;
            _chbCU.Checked = true;
            _chbCU.CheckState = CheckState.Checked;
            _chbCU.Location = new Point(211, 24);
            _chbCU.Name = "chbCU";
            _chbCU.Size = new Size(156, 21);
            _chbCU.TabIndex = 1;
            _chbCU.Text = "HKEY_CURRENT_USER";
            _chbCU.UseVisualStyleBackColor = true;
            // 
            // chbCR
            // 
            _chbCR.AutoSize = true;
            _chbCR.Checked = true;
            _chbCR.CheckState = CheckState.Checked;
            _chbCR.Location = new Point(28, 24);
            _chbCR.Name = "chbCR";
            _chbCR.Size = new Size(153, 21);
            _chbCR.TabIndex = 0;
            _chbCR.Text = "HKEY_CLASSES_ROOT";
            _chbCR.UseVisualStyleBackColor = true;
            // 
            // chkFullMatch
            // 
            _chkFullMatch.AutoSize = true;
            _chkFullMatch.Location = new Point(200, 41);
            _chkFullMatch.Name = "chkFullMatch";
            _chkFullMatch.Size = new Size(86, 21);
            _chkFullMatch.TabIndex = 19;
            _chkFullMatch.Text = "Full Match";
            _chkFullMatch.UseVisualStyleBackColor = true;
            // 
            // _GroupBox2
            // 
            _GroupBox2.Anchor = AnchorStyles.Top | AnchorStyles.Left | AnchorStyles.Right;
            _GroupBox2.Controls.Add(_chkFindValue);
            _GroupBox2.Controls.Add(_chkFindValueName);
            _GroupBox2.Controls.Add(_chkFindKey);
            _GroupBox2.Location = new Point(314, 6);
            _GroupBox2.Name = "GroupBox2";
            _GroupBox2.Size = new Size(281, 58);
            _GroupBox2.TabIndex = 2;
            _GroupBox2.TabStop = false;
            _GroupBox2.Text = "Search Type";
            // 
            // chkFindValue
            // 
            _chkFindValue.AutoSize = true;
            _chkFindValue.Checked = true;
            _chkFindValue.CheckState = CheckState.Checked;
            _chkFindValue.Location = new Point(203, 24);
            _chkFindValue.Name = "chkFindValue";
            _chkFindValue.Size = new Size(59, 21);
            _chkFindValue.TabIndex = 2;
            _chkFindValue.Text = "Value";
            _chkFindValue.UseVisualStyleBackColor = true;
            // 
            // chkFindValueName
            // 
            _chkFindValueName.AutoSize = true;
            _chkFindValueName.Checked = true;
            _chkFindValueName.CheckState = CheckState.Checked;
            _chkFindValueName.Location = new Point(88, 24);
            _chkFindValueName.Name = "chkFindValueName";
            _chkFindValueName.Size = new Size(98, 21);
            _chkFindValueName.TabIndex = 1;
            _chkFindValueName.Text = "Value Name";
            _chkFindValueName.UseVisualStyleBackColor = true;
            // 
            // chkFindKey
            // 
            _chkFindKey.AutoSize = true;
            _chkFindKey.Checked = true;
            _chkFindKey.CheckState = CheckState.Checked;
            _chkFindKey.Location = new Point(23, 24);
            _chkFindKey.Name = "chkFindKey";
            _chkFindKey.Size = new Size(48, 21);
            _chkFindKey.TabIndex = 0;
            _chkFindKey.Text = "Key";
            _chkFindKey.UseVisualStyleBackColor = true;
            // 
            // livRegistryFinder
            // 
            _livRegistryFinder.Anchor = AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right;
            _livRegistryFinder.CheckBoxes = true;
            _livRegistryFinder.Columns.AddRange(new ColumnHeader[] { _CHMainKey, _CHKey, _CHValueName, _CHValue });
            _livRegistryFinder.FullRowSelect = true;
            _livRegistryFinder.HeaderStyle = ColumnHeaderStyle.Nonclickable;
            _livRegistryFinder.Location = new Point(11, 151);
            _livRegistryFinder.MultiSelect = false;
            _livRegistryFinder.Name = "livRegistryFinder";
            _livRegistryFinder.Size = new Size(583, 267);
            _livRegistryFinder.TabIndex = 4;
            _livRegistryFinder.UseCompatibleStateImageBehavior = false;
            _livRegistryFinder.View = View.Details;
            // 
            // CHMainKey
            // 
            _CHMainKey.Text = "Main Key";
            _CHMainKey.Width = 165;
            // 
            // CHKey
            // 
            _CHKey.Text = "Key";
            _CHKey.Width = 210;
            // 
            // CHValueName
            // 
            _CHValueName.Text = "Value Name";
            _CHValueName.Width = 100;
            // 
            // CHValue
            // 
            _CHValue.Text = "Value";
            _CHValue.Width = 80;
            // 
            // txtKeyword
            // 
            _txtKeyword.Location = new Point(93, 10);
            _txtKeyword.Name = "txtKeyword";
            _txtKeyword.Size = new Size(195, 24);
            _txtKeyword.TabIndex = 1;
            // 
            // Label2
            // 
            _Label2.AutoSize = true;
            _Label2.Location = new Point(34, 12);
            _Label2.Name = "Label2";
            _Label2.Size = new Size(59, 17);
            _Label2.TabIndex = 0;
            _Label2.Text = "Keyword";
            // 
            // Panel1
            // 
            _Panel1.BackColor = SystemColors.Control;
            _Panel1.Controls.Add(_btnXGoToRegistry);
            _Panel1.Controls.Add(_btnXDelete);
            _Panel1.Controls.Add(_btnXFind);
            _Panel1.Controls.Add(_chkSelectAll);
            _Panel1.Dock = DockStyle.Bottom;
            _Panel1.Location = new Point(0, 425);
            _Panel1.Name = "Panel1";
            _Panel1.Size = new Size(606, 41);
            _Panel1.TabIndex = 5;
            // 
            // btnXGoToRegistry
            // 
            _btnXGoToRegistry.AccessibleRole = AccessibleRole.PushButton;
            _btnXGoToRegistry.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            _btnXGoToRegistry.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            _btnXGoToRegistry.Enabled = false;
            _btnXGoToRegistry.Location = new Point(324, 6);
            _btnXGoToRegistry.Name = "btnXGoToRegistry";
            _btnXGoToRegistry.Size = new Size(86, 29);
            _btnXGoToRegistry.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            _btnXGoToRegistry.TabIndex = 1;
            _btnXGoToRegistry.Text = "To Registry";
            // 
            // btnXDelete
            // 
            _btnXDelete.AccessibleRole = AccessibleRole.PushButton;
            _btnXDelete.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            _btnXDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            _btnXDelete.Enabled = false;
            _btnXDelete.Location = new Point(416, 6);
            _btnXDelete.Name = "btnXDelete";
            _btnXDelete.Size = new Size(86, 29);
            _btnXDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            _btnXDelete.TabIndex = 2;
            _btnXDelete.Text = "Delete";
            // 
            // btnXFind
            // 
            _btnXFind.AccessibleRole = AccessibleRole.PushButton;
            _btnXFind.Anchor = AnchorStyles.Bottom | AnchorStyles.Right;
            _btnXFind.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground;
            _btnXFind.Enabled = false;
            _btnXFind.Location = new Point(508, 6);
            _btnXFind.Name = "btnXFind";
            _btnXFind.Size = new Size(86, 29);
            _btnXFind.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled;
            _btnXFind.TabIndex = 3;
            _btnXFind.Text = "Search";
            // 
            // frmRegistryFinder
            // 
            AcceptButton = _btnXFind;
            AutoScaleDimensions = new SizeF(96.0f, 96.0f);
            AutoScaleMode = AutoScaleMode.Dpi;
            BackColor = SystemColors.Window;
            ClientSize = new Size(606, 466);
            Controls.Add(_Panel1);
            Controls.Add(_GroupBox3);
            Controls.Add(_chkFullMatch);
            Controls.Add(_GroupBox2);
            Controls.Add(_livRegistryFinder);
            Controls.Add(_txtKeyword);
            Controls.Add(_Label2);
            Font = new Font("Segoe UI", 9.5f, FontStyle.Regular, GraphicsUnit.Point, (byte)134);
            FormBorderStyle = FormBorderStyle.None;
            Margin = new Padding(3, 4, 3, 4);
            Name = "frmRegistryFinder";
            StartPosition = FormStartPosition.Manual;
            _GroupBox3.ResumeLayout(false);
            _GroupBox3.PerformLayout();
            _GroupBox2.ResumeLayout(false);
            _GroupBox2.PerformLayout();
            _Panel1.ResumeLayout(false);
            _Panel1.PerformLayout();
            ResumeLayout(false);
            PerformLayout();
            ldr.ResourceLoader.LoadResources(this);
        }

        internal virtual DevComponents.DotNetBar.TabItem TabItem1
        {
            get
            {
                return _TabItem1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _TabItem1 = value;
            }
        }

        internal virtual CheckBox chkSelectAll
        {
            get
            {
                return _chkSelectAll;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_chkSelectAll is object)
                {
                    _chkSelectAll.Click -= chkSelectAll_Click;
                }

                _chkSelectAll = value;
                if (_chkSelectAll is object)
                {
                    _chkSelectAll.Click += chkSelectAll_Click;
                }
            }
        }

        internal virtual SaveFileDialog SFDBackupReg
        {
            get
            {
                return _SFDBackupReg;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _SFDBackupReg = value;
            }
        }

        internal virtual GroupBox GroupBox3
        {
            get
            {
                return _GroupBox3;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox3 = value;
            }
        }

        internal virtual CheckBox chbUsers
        {
            get
            {
                return _chbUsers;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chbUsers = value;
            }
        }

        internal virtual CheckBox chbLM
        {
            get
            {
                return _chbLM;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chbLM = value;
            }
        }

        internal virtual CheckBox chbCU
        {
            get
            {
                return _chbCU;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chbCU = value;
            }
        }

        internal virtual CheckBox chbCR
        {
            get
            {
                return _chbCR;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chbCR = value;
            }
        }

        internal virtual CheckBox chkFullMatch
        {
            get
            {
                return _chkFullMatch;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkFullMatch = value;
            }
        }

        internal virtual GroupBox GroupBox2
        {
            get
            {
                return _GroupBox2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _GroupBox2 = value;
            }
        }

        internal virtual CheckBox chkFindValue
        {
            get
            {
                return _chkFindValue;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkFindValue = value;
            }
        }

        internal virtual CheckBox chkFindValueName
        {
            get
            {
                return _chkFindValueName;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkFindValueName = value;
            }
        }

        internal virtual CheckBox chkFindKey
        {
            get
            {
                return _chkFindKey;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chkFindKey = value;
            }
        }

        internal virtual ListView livRegistryFinder
        {
            get
            {
                return _livRegistryFinder;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_livRegistryFinder is object)
                {
                    _livRegistryFinder.ItemChecked -= livRegistryFinder_ItemChecked;
                    _livRegistryFinder.SelectedIndexChanged -= livRegistryFinder_SelectedIndexChanged;
                }

                _livRegistryFinder = value;
                if (_livRegistryFinder is object)
                {
                    _livRegistryFinder.ItemChecked += livRegistryFinder_ItemChecked;
                    _livRegistryFinder.SelectedIndexChanged += livRegistryFinder_SelectedIndexChanged;
                }
            }
        }

        internal virtual ColumnHeader CHMainKey
        {
            get
            {
                return _CHMainKey;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CHMainKey = value;
            }
        }

        internal virtual ColumnHeader CHKey
        {
            get
            {
                return _CHKey;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CHKey = value;
            }
        }

        internal virtual ColumnHeader CHValueName
        {
            get
            {
                return _CHValueName;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CHValueName = value;
            }
        }

        internal virtual ColumnHeader CHValue
        {
            get
            {
                return _CHValue;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _CHValue = value;
            }
        }

        internal virtual TextBox txtKeyword
        {
            get
            {
                return _txtKeyword;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_txtKeyword is object)
                {
                    _txtKeyword.TextChanged -= txtKeyword_TextChanged;
                }

                _txtKeyword = value;
                if (_txtKeyword is object)
                {
                    _txtKeyword.TextChanged += txtKeyword_TextChanged;
                }
            }
        }

        internal virtual Label Label2
        {
            get
            {
                return _Label2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label2 = value;
            }
        }

        internal virtual CheckBox chbConfig
        {
            get
            {
                return _chbConfig;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _chbConfig = value;
            }
        }

        internal virtual Panel Panel1
        {
            get
            {
                return _Panel1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Panel1 = value;
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX btnXGoToRegistry
        {
            get
            {
                return _btnXGoToRegistry;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnXGoToRegistry is object)
                {
                    _btnXGoToRegistry.Click -= btnXGoToRegistry_Click;
                }

                _btnXGoToRegistry = value;
                if (_btnXGoToRegistry is object)
                {
                    _btnXGoToRegistry.Click += btnXGoToRegistry_Click;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX btnXDelete
        {
            get
            {
                return _btnXDelete;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnXDelete is object)
                {
                    _btnXDelete.Click -= btnXDelete_Click;
                }

                _btnXDelete = value;
                if (_btnXDelete is object)
                {
                    _btnXDelete.Click += btnXDelete_Click;
                }
            }
        }

        internal virtual DevComponents.DotNetBar.ButtonX btnXFind
        {
            get
            {
                return _btnXFind;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_btnXFind is object)
                {
                    _btnXFind.Click -= btnXFind_Click;
                }

                _btnXFind = value;
                if (_btnXFind is object)
                {
                    _btnXFind.Click += btnXFind_Click;
                }
            }
        }

        private DevComponents.DotNetBar.TabItem _TabItem1;
        private CheckBox _chkSelectAll;
        private SaveFileDialog _SFDBackupReg;
        private GroupBox _GroupBox3;
        private CheckBox _chbUsers;
        private CheckBox _chbLM;
        private CheckBox _chbCU;
        private CheckBox _chbCR;
        private CheckBox _chkFullMatch;
        private GroupBox _GroupBox2;
        private CheckBox _chkFindValue;
        private CheckBox _chkFindValueName;
        private CheckBox _chkFindKey;
        private ListView _livRegistryFinder;
        private ColumnHeader _CHMainKey;
        private ColumnHeader _CHKey;
        private ColumnHeader _CHValueName;
        private ColumnHeader _CHValue;
        private TextBox _txtKeyword;
        private Label _Label2;
        private CheckBox _chbConfig;
        private Panel _Panel1;
        private DevComponents.DotNetBar.ButtonX _btnXGoToRegistry;
        private DevComponents.DotNetBar.ButtonX _btnXDelete;
        private DevComponents.DotNetBar.ButtonX _btnXFind;
    }
}
