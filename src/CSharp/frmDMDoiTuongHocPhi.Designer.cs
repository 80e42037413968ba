using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing.Drawing2D;
using GarviLin.Catalogue.My;


namespace GarviLin.Catalogue
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class frmDMDoiTuongHocPhi : System.Windows.Forms.Form
	{
		public frmDMDoiTuongHocPhi()
		{
			Load += new System.EventHandler(frmDM_Load);
			Paint += new System.Windows.Forms.PaintEventHandler(frmDM_Paint);
			@add = false;
			edit = false;
			loaded = false;
			cls = new GarviLin.BLL.clsDanh_muc();
			CurrentID = "";
			Index = -1;
			ValueID = 0;
			ValueKhoi = "";
			ValueTen = "";
			InitializeComponent();
		}
		//Form overrides dispose to clean up the component list.
		[DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			try {
				if (disposing && components != null) {
					components.Dispose();
				}
			} finally {
				base.Dispose(disposing);
			}
		}
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		private DataGridView _DataGridViewDM;

		internal virtual DataGridView DataGridViewDM {
			[DebuggerNonUserCode()]
			get { return _DataGridViewDM; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(DataGridViewDM_SelectionChanged);
				if (_DataGridViewDM != null)
				{
					_DataGridViewDM.SelectionChanged -= eventHandler;
				}
				_DataGridViewDM = value;
				if (_DataGridViewDM != null)
				{
					_DataGridViewDM.SelectionChanged += eventHandler;
				}
			}
		}
		private ToolStrip _ToolStrip;

		internal virtual ToolStrip ToolStrip {
			[DebuggerNonUserCode()]
			get { return _ToolStrip; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { _ToolStrip = value; }
		}
		private ToolStripButton _cmdAdd;

		internal virtual ToolStripButton cmdAdd {
			[DebuggerNonUserCode()]
			get { return _cmdAdd; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdAdd_Click);
				if (_cmdAdd != null)
				{
					_cmdAdd.Click -= eventHandler;
				}
				_cmdAdd = value;
				if (_cmdAdd != null)
				{
					_cmdAdd.Click += eventHandler;
				}
			}
		}
		private ToolStripButton _cmdEdit;

		internal virtual ToolStripButton cmdEdit {
			[DebuggerNonUserCode()]
			get { return _cmdEdit; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdEdit_Click);
				if (_cmdEdit != null)
				{
					_cmdEdit.Click -= eventHandler;
				}
				_cmdEdit = value;
				if (_cmdEdit != null)
				{
					_cmdEdit.Click += eventHandler;
				}
			}
		}
		private ToolStripButton _cmdDelete;

		internal virtual ToolStripButton cmdDelete {
			[DebuggerNonUserCode()]
			get { return _cmdDelete; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdDelete_Click);
				if (_cmdDelete != null)
				{
					_cmdDelete.Click -= eventHandler;
				}
				_cmdDelete = value;
				if (_cmdDelete != null)
				{
					_cmdDelete.Click += eventHandler;
				}
			}
		}
		private ToolStripButton _cmdClose;

		internal virtual ToolStripButton cmdClose {
			[DebuggerNonUserCode()]
			get { return _cmdClose; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdClose_Click);
				if (_cmdClose != null)
				{
					_cmdClose.Click -= eventHandler;
				}
				_cmdClose = value;
				if (_cmdClose != null)
				{
					_cmdClose.Click += eventHandler;
				}
			}
		}
		private ToolStripButton _cmdSave;

		internal virtual ToolStripButton cmdSave {
			[DebuggerNonUserCode()]
			get { return _cmdSave; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdSave_Click);
				if (_cmdSave != null)
				{
					_cmdSave.Click -= eventHandler;
				}
				_cmdSave = value;
				if (_cmdSave != null)
				{
					_cmdSave.Click += eventHandler;
				}
			}
		}
		private ToolStripButton _cmdCancel;

		internal virtual ToolStripButton cmdCancel {
			[DebuggerNonUserCode()]
			get { return _cmdCancel; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set {
				System.EventHandler eventHandler = new System.EventHandler(cmdCancel_Click);
				if (_cmdCancel != null)
				{
					_cmdCancel.Click -= eventHandler;
				}
				_cmdCancel = value;
				if (_cmdCancel != null)
				{
					_cmdCancel.Click += eventHandler;
				}
			}
		}
		private ErrorProvider _ErrorProvider1;

		internal virtual ErrorProvider ErrorProvider1 {
			[DebuggerNonUserCode()]
			get { return _ErrorProvider1; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { _ErrorProvider1 = value; }
		}
		private Label _LabelTen;

		internal virtual Label LabelTen {
			[DebuggerNonUserCode()]
			get { return _LabelTen; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { _LabelTen = value; }
		}
		private Label _Label1;

		internal virtual Label Label1 {
			[DebuggerNonUserCode()]
			get { return _Label1; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { _Label1 = value; }
		}
		private TextBox _txtTen;

		internal virtual TextBox txtTen {
			[DebuggerNonUserCode()]
			get { return _txtTen; }
			[MethodImpl(MethodImplOptions.Synchronized)]
			[DebuggerNonUserCode()]
			set { _txtTen = value; }
		}
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			DataGridViewDM = new DataGridView();
			ToolStrip = new ToolStrip();
			cmdAdd = new ToolStripButton();
			cmdEdit = new ToolStripButton();
			cmdDelete = new ToolStripButton();
			cmdClose = new ToolStripButton();
			cmdSave = new ToolStripButton();
			cmdCancel = new ToolStripButton();
			ErrorProvider1 = new ErrorProvider(components);
			LabelTen = new Label();
			Label1 = new Label();
			txtTen = new TextBox();
			((System.ComponentModel.ISupportInitialize) DataGridViewDM).BeginInit();
			ToolStrip.SuspendLayout();
			((System.ComponentModel.ISupportInitialize) ErrorProvider1).BeginInit();
			this.SuspendLayout();
			//
			//DataGridViewDM
			//
			DataGridViewDM.Anchor = (AnchorStyles) ((((AnchorStyles.Top | AnchorStyles.Bottom) 
						| AnchorStyles.Left) 
						| AnchorStyles.Right));
			DataGridViewDM.BorderStyle = BorderStyle.Fixed3D;
			DataGridViewDM.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			DataGridViewDM.Location = new Point(0, 60);
			DataGridViewDM.Margin = new Padding(3, 4, 3, 4);
			DataGridViewDM.Name = "DataGridViewDM";
			DataGridViewDM.ReadOnly = true;
			DataGridViewDM.Size = new Size(566, 462);
			DataGridViewDM.TabIndex = 35;
			//
			//ToolStrip
			//
			ToolStrip.Font = new Font("Arial", 10.0F);
			ToolStrip.ImeMode = ImeMode.NoControl;
			ToolStrip.Items.AddRange(new ToolStripItem[] {cmdAdd, cmdEdit, cmdDelete, cmdClose, cmdSave, cmdCancel});
			ToolStrip.Location = new Point(0, 0);
			ToolStrip.Name = "ToolStrip";
			ToolStrip.RenderMode = ToolStripRenderMode.Professional;
			ToolStrip.Size = new Size(566, 25);
			ToolStrip.TabIndex = 33;
			ToolStrip.Text = "ToolStrip1";
			//
			//cmdAdd
			//
			cmdAdd.Image = ((System.Drawing.Image) My.Resources.Resources.Add);
			cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdAdd.Name = "cmdAdd";
			cmdAdd.Size = new Size(64, 22);
			cmdAdd.Text = "Thêm";
			//
			//cmdEdit
			//
			cmdEdit.Image = ((System.Drawing.Image) My.Resources.Resources.Edit);
			cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdEdit.Name = "cmdEdit";
			cmdEdit.Size = new Size(54, 22);
			cmdEdit.Text = "Sửa";
			//
			//cmdDelete
			//
			cmdDelete.Image = ((System.Drawing.Image) My.Resources.Resources.Delete);
			cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdDelete.Name = "cmdDelete";
			cmdDelete.Size = new Size(52, 22);
			cmdDelete.Text = "Xoá";
			//
			//cmdClose
			//
			cmdClose.Image = ((System.Drawing.Image) My.Resources.Resources.Close);
			cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdClose.Name = "cmdClose";
			cmdClose.Size = new Size(65, 22);
			cmdClose.Text = "Thoát";
			//
			//cmdSave
			//
			cmdSave.Image = ((System.Drawing.Image) My.Resources.Resources.Save);
			cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdSave.Name = "cmdSave";
			cmdSave.Size = new Size(53, 22);
			cmdSave.Text = "Lưu";
			cmdSave.Visible = false;
			//
			//cmdCancel
			//
			cmdCancel.Image = ((System.Drawing.Image) My.Resources.Resources.Cancel);
			cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta;
			cmdCancel.Name = "cmdCancel";
			cmdCancel.Size = new Size(52, 22);
			cmdCancel.Text = "Hủy";
			cmdCancel.Visible = false;
			//
			//ErrorProvider1
			//
			ErrorProvider1.ContainerControl = this;
			//
			//LabelTen
			//
			LabelTen.AutoSize = true;
			LabelTen.BackColor = System.Drawing.Color.Transparent;
			LabelTen.Location = new Point(7, 32);
			LabelTen.Name = "LabelTen";
			LabelTen.Size = new Size(153, 16);
			LabelTen.TabIndex = 86;
			LabelTen.Text = "Tên đối tượng học phí:";
			//
			//Label1
			//
			Label1.BackColor = System.Drawing.Color.Transparent;
			Label1.ForeColor = System.Drawing.Color.Red;
			Label1.Location = new Point(526, 29);
			Label1.Name = "Label1";
			Label1.Size = new Size(28, 23);
			Label1.TabIndex = 85;
			Label1.Text = "(*)";
			Label1.TextAlign = ContentAlignment.MiddleRight;
			//
			//txtTen
			//
			txtTen.BackColor = System.Drawing.SystemColors.ControlLightLight;
			txtTen.Location = new Point(166, 29);
			txtTen.Margin = new Padding(3, 4, 3, 4);
			txtTen.MaxLength = 50;
			txtTen.Name = "txtTen";
			txtTen.Size = new Size(354, 23);
			txtTen.TabIndex = 84;
			//
			//frmDMDoiTuongHocPhi
			//
			AutoScaleDimensions = new SizeF(7.0F, 16.0F);
			AutoScaleMode = AutoScaleMode.Font;
			ClientSize = new Size(566, 522);
			Controls.Add(LabelTen);
			Controls.Add(Label1);
			Controls.Add(txtTen);
			Controls.Add(DataGridViewDM);
			Controls.Add(ToolStrip);
			Font = new Font("Arial", 10.0F);
			Margin = new Padding(3, 4, 3, 4);
			Name = "frmDMDoiTuongHocPhi";
			Text = "Danh mục đối tượng chính sách";
			((System.ComponentModel.ISupportInitialize) DataGridViewDM).EndInit();
			ToolStrip.ResumeLayout(false);
			ToolStrip.PerformLayout();
			((System.ComponentModel.ISupportInitialize) ErrorProvider1).EndInit();
			this.ResumeLayout(false);
			this.PerformLayout();
		}
	}
}
