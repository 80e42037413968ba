using Microsoft.VisualBasic;
using System;
using System.Diagnostics;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GarviLin.BLL;
using GarviLin.Machine;
using GarviLin.Catalogue.My;
using GarviLin.Catalogue.My.Resources;
namespace GarviLin.Catalogue
{
	public partial class frmDMSucKhoe : System.Windows.Forms.Form
	{

	#region "declaration"

		private bool add;
		private bool edit;
		private bool loaded;
		private const string Header = "Danh Mục Sức Khỏe"; // tieu de
		private const string TableName = "svSucKhoe"; // bang du lieu
		private const string FieldID = "ID_suc_khoe"; // truong id
		private const string FieldMa = "Ma_suc_khoe"; // truong ma
		private const string FieldTen = "Ten_suc_khoe"; // truong ten
		private const string HeadMa = "Mã sức khỏe";
		private const string HeadTen = "Tên sức khỏe";
		private clsDanh_muc cls = new clsDanh_muc();
		private string CurrentID = "";
		private int Index = -1;
		private int ValueID = 0;
		private string ValueMa = "";
		private string ValueTen = "";

		//Form overrides dispose to clean up the component list.
		[global::System.Diagnostics.DebuggerNonUserCode()]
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

		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		internal System.Windows.Forms.DataGridView _DataGridViewDM;

		internal virtual System.Windows.Forms.DataGridView DataGridViewDM
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _DataGridViewDM;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_SelectionChanged = DataGridViewDM_SelectionChanged;
				if (_DataGridViewDM != null)
				{
					_DataGridViewDM.SelectionChanged -= value_SelectionChanged;
				}
				_DataGridViewDM = value;
				if (_DataGridViewDM != null)
				{
					_DataGridViewDM.SelectionChanged += value_SelectionChanged;
				}
			}
		}

		internal System.Windows.Forms.GroupBox _GroupBox1;

		internal virtual System.Windows.Forms.GroupBox GroupBox1
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _GroupBox1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_GroupBox1 = value;
			}
		}

		internal System.Windows.Forms.ToolStrip _ToolStrip;

		internal virtual System.Windows.Forms.ToolStrip ToolStrip
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _ToolStrip;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_ToolStrip = value;
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdAdd;

		internal virtual System.Windows.Forms.ToolStripButton cmdAdd
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdAdd;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdAdd_Click;
				if (_cmdAdd != null)
				{
					_cmdAdd.Click -= value_Click;
				}
				_cmdAdd = value;
				if (_cmdAdd != null)
				{
					_cmdAdd.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdEdit;

		internal virtual System.Windows.Forms.ToolStripButton cmdEdit
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdEdit;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdEdit_Click;
				if (_cmdEdit != null)
				{
					_cmdEdit.Click -= value_Click;
				}
				_cmdEdit = value;
				if (_cmdEdit != null)
				{
					_cmdEdit.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdDelete;

		internal virtual System.Windows.Forms.ToolStripButton cmdDelete
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdDelete;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdDelete_Click;
				if (_cmdDelete != null)
				{
					_cmdDelete.Click -= value_Click;
				}
				_cmdDelete = value;
				if (_cmdDelete != null)
				{
					_cmdDelete.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdClose;

		internal virtual System.Windows.Forms.ToolStripButton cmdClose
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdClose;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdClose_Click;
				if (_cmdClose != null)
				{
					_cmdClose.Click -= value_Click;
				}
				_cmdClose = value;
				if (_cmdClose != null)
				{
					_cmdClose.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdSave;

		internal virtual System.Windows.Forms.ToolStripButton cmdSave
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdSave;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdSave_Click;
				if (_cmdSave != null)
				{
					_cmdSave.Click -= value_Click;
				}
				_cmdSave = value;
				if (_cmdSave != null)
				{
					_cmdSave.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ToolStripButton _cmdCancel;

		internal virtual System.Windows.Forms.ToolStripButton cmdCancel
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _cmdCancel;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				EventHandler value_Click = cmdCancel_Click;
				if (_cmdCancel != null)
				{
					_cmdCancel.Click -= value_Click;
				}
				_cmdCancel = value;
				if (_cmdCancel != null)
				{
					_cmdCancel.Click += value_Click;
				}
			}
		}

		internal System.Windows.Forms.ErrorProvider _ErrorProvider1;

		internal virtual System.Windows.Forms.ErrorProvider ErrorProvider1
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _ErrorProvider1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_ErrorProvider1 = value;
			}
		}

		internal System.Windows.Forms.Label _LabelTen;

		internal virtual System.Windows.Forms.Label LabelTen
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _LabelTen;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_LabelTen = value;
			}
		}

		internal System.Windows.Forms.Label _LabelMa;

		internal virtual System.Windows.Forms.Label LabelMa
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _LabelMa;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_LabelMa = value;
			}
		}

		internal System.Windows.Forms.Label _Label1;

		internal virtual System.Windows.Forms.Label Label1
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _Label1;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label1 = value;
			}
		}

		internal System.Windows.Forms.Label _Label16;

		internal virtual System.Windows.Forms.Label Label16
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _Label16;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_Label16 = value;
			}
		}

		internal System.Windows.Forms.TextBox _txtMa;

		internal virtual System.Windows.Forms.TextBox txtMa
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _txtMa;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_txtMa = value;
			}
		}

		internal System.Windows.Forms.TextBox _txtTen;

		internal virtual System.Windows.Forms.TextBox txtTen
		{
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			get
			{
				return _txtTen;
			}
			[MethodImpl(MethodImplOptions.Synchronized), DebuggerNonUserCode()]
			set
			{
				_txtTen = value;
			}
		}
		//Required by the Windows Form Designer
		private System.ComponentModel.IContainer components;
		//NOTE: The following procedure is required by the Windows Form Designer
		//It can be modified using the Windows Form Designer.  
		//Do not modify it using the code editor.
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			components = new System.ComponentModel.Container();
			DataGridViewDM = new System.Windows.Forms.DataGridView();
			GroupBox1 = new System.Windows.Forms.GroupBox();
			LabelTen = new System.Windows.Forms.Label();
			LabelMa = new System.Windows.Forms.Label();
			Label1 = new System.Windows.Forms.Label();
			Label16 = new System.Windows.Forms.Label();
			txtMa = new System.Windows.Forms.TextBox();
			txtTen = new System.Windows.Forms.TextBox();
			ToolStrip = new System.Windows.Forms.ToolStrip();
			cmdAdd = new System.Windows.Forms.ToolStripButton();
			cmdEdit = new System.Windows.Forms.ToolStripButton();
			cmdDelete = new System.Windows.Forms.ToolStripButton();
			cmdClose = new System.Windows.Forms.ToolStripButton();
			cmdSave = new System.Windows.Forms.ToolStripButton();
			cmdCancel = new System.Windows.Forms.ToolStripButton();
			ErrorProvider1 = new System.Windows.Forms.ErrorProvider(components);
			((System.ComponentModel.ISupportInitialize)DataGridViewDM).BeginInit();
			GroupBox1.SuspendLayout();
			ToolStrip.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)ErrorProvider1).BeginInit();
			SuspendLayout();
			//DataGridViewDM
			//
			DataGridViewDM.Anchor = (AnchorStyles)(AnchorStyles.Top | AnchorStyles.Bottom | AnchorStyles.Left | AnchorStyles.Right);
			DataGridViewDM.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			DataGridViewDM.Location = new Point(0, 99);
			DataGridViewDM.Margin = new Padding(3, 4, 3, 4);
			DataGridViewDM.Name = "DataGridViewDM";
			DataGridViewDM.ReadOnly = true;
			DataGridViewDM.Size = new Size(566, 423);
			DataGridViewDM.TabIndex = 35;
			//
			//GroupBox1
			//
			GroupBox1.BackColor = Color.Transparent;
			GroupBox1.Controls.Add(LabelTen);
			GroupBox1.Controls.Add(LabelMa);
			GroupBox1.Controls.Add(Label1);
			GroupBox1.Controls.Add(Label16);
			GroupBox1.Controls.Add(txtMa);
			GroupBox1.Controls.Add(txtTen);
			GroupBox1.Dock = System.Windows.Forms.DockStyle.Top;
			GroupBox1.Location = new Point(0, 25);
			GroupBox1.Margin = new Padding(3, 4, 3, 4);
			GroupBox1.Name = "GroupBox1";
			GroupBox1.Padding = new Padding(3, 4, 3, 4);
			GroupBox1.Size = new Size(566, 74);
			GroupBox1.TabIndex = 34;
			GroupBox1.TabStop = false;
			//
			//LabelTen
			//
			LabelTen.AutoSize = true;
			LabelTen.Location = new Point(6, 49);
			LabelTen.Name = "LabelTen";
			LabelTen.Size = new Size(101, 16);
			LabelTen.TabIndex = 89;
			LabelTen.Text = "Mã chức vụ    :";
			//
			//LabelMa
			//
			LabelMa.AutoSize = true;
			LabelMa.Location = new Point(6, 23);
			LabelMa.Name = "LabelMa";
			LabelMa.Size = new Size(101, 16);
			LabelMa.TabIndex = 88;
			LabelMa.Text = "Mã chức vụ    :";
			//
			//Label1
			//
			Label1.BackColor = Color.Transparent;
			Label1.ForeColor = Color.Red;
			Label1.Location = new Point(423, 35);
			Label1.Name = "Label1";
			Label1.Size = new Size(28, 30);
			Label1.TabIndex = 87;
			Label1.Text = "(*)";
			Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			//
			//Label16
			//
			Label16.BackColor = Color.Transparent;
			Label16.ForeColor = Color.Red;
			Label16.Location = new Point(423, 9);
			Label16.Name = "Label16";
			Label16.Size = new Size(28, 30);
			Label16.TabIndex = 86;
			Label16.Text = "(*)";
			Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight;
			//
			//txtMa
			//
			txtMa.BackColor = SystemColors.ControlLightLight;
			txtMa.Location = new Point(116, 16);
			txtMa.Margin = new Padding(3, 4, 3, 4);
			txtMa.MaxLength = 20;
			txtMa.Name = "txtMa";
			txtMa.Size = new Size(301, 23);
			txtMa.TabIndex = 84;
			//
			//txtTen
			//
			txtTen.BackColor = SystemColors.ControlLightLight;
			txtTen.Location = new Point(116, 42);
			txtTen.Margin = new Padding(3, 4, 3, 4);
			txtTen.MaxLength = 50;
			txtTen.Name = "txtTen";
			txtTen.Size = new Size(301, 23);
			txtTen.TabIndex = 85;
			//
			//ToolStrip
			//
			ToolStrip.Font = new Font("Arial", 10);
			ToolStrip.ImeMode = System.Windows.Forms.ImeMode.NoControl;
			ToolStrip.Items.AddRange(new ToolStripItem[] {
				cmdAdd,
				cmdEdit,
				cmdDelete,
				cmdClose,
				cmdSave,
				cmdCancel
			});
			ToolStrip.Location = new Point(0, 0);
			ToolStrip.Name = "ToolStrip";
			ToolStrip.RenderMode = ToolStripRenderMode.Professional;
			ToolStrip.Size = new Size(566, 25);
			ToolStrip.TabIndex = 33;
			ToolStrip.Text = "ToolStrip1";
			//
			//cmdAdd
			//
			cmdAdd.Image = My.Resources.Resources.Add;
			cmdAdd.ImageTransparentColor = Color.Magenta;
			cmdAdd.Name = "cmdAdd";
			cmdAdd.Size = new Size(64, 22);
			cmdAdd.Text = "Thêm";
			//
			//cmdEdit
			//
			cmdEdit.Image = My.Resources.Resources.Edit;
			cmdEdit.ImageTransparentColor = Color.Magenta;
			cmdEdit.Name = "cmdEdit";
			cmdEdit.Size = new Size(54, 22);
			cmdEdit.Text = "Sửa";
			//
			//cmdDelete
			//
			cmdDelete.Image = My.Resources.Resources.Delete;
			cmdDelete.ImageTransparentColor = Color.Magenta;
			cmdDelete.Name = "cmdDelete";
			cmdDelete.Size = new Size(52, 22);
			cmdDelete.Text = "Xoá";
			//
			//cmdClose
			//
			cmdClose.Image = My.Resources.Resources.Close;
			cmdClose.ImageTransparentColor = Color.Magenta;
			cmdClose.Name = "cmdClose";
			cmdClose.Size = new Size(65, 22);
			cmdClose.Text = "Thoát";
			//
			//cmdSave
			//
			cmdSave.Image = My.Resources.Resources.Save;
			cmdSave.ImageTransparentColor = Color.Magenta;
			cmdSave.Name = "cmdSave";
			cmdSave.Size = new Size(53, 22);
			cmdSave.Text = "Lưu";
			cmdSave.Visible = false;
			//
			//cmdCancel
			//
			cmdCancel.Image = My.Resources.Resources.Cancel;
			cmdCancel.ImageTransparentColor = Color.Magenta;
			cmdCancel.Name = "cmdCancel";
			cmdCancel.Size = new Size(52, 22);
			cmdCancel.Text = "Hủy";
			cmdCancel.Visible = false;
			//
			//ErrorProvider1
			//
			ErrorProvider1.ContainerControl = this;
			//
			//frmDMSucKhoe
			//
			AutoScaleDimensions = new SizeF(7.0f, 16.0f);
			AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			ClientSize = new Size(566, 522);
			Controls.Add(DataGridViewDM);
			Controls.Add(GroupBox1);
			Controls.Add(ToolStrip);
			Font = new Font("Arial", 10);
			Margin = new Padding(3, 4, 3, 4);
			Name = "frmDMSucKhoe";
			Text = "Danh mục sức khỏe";
			((System.ComponentModel.ISupportInitialize)DataGridViewDM).EndInit();
			GroupBox1.ResumeLayout(false);
			GroupBox1.PerformLayout();
			ToolStrip.ResumeLayout(false);
			ToolStrip.PerformLayout();
			((System.ComponentModel.ISupportInitialize)ErrorProvider1).EndInit();
			ResumeLayout(false);
			PerformLayout();

		}

	#endregion
	}
}
