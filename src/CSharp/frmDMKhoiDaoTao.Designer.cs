using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
namespace GarviLin.Catalogue
{
	[DesignerGenerated()]
	public partial class frmDMKhoiDaoTao : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		private DataGridView _DataGridViewDM;

		internal virtual DataGridView DataGridViewDM
		{
			get
			{
				return _DataGridViewDM;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = DataGridViewDM_SelectionChanged;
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

		internal virtual ToolStrip ToolStrip
		{
			get
			{
				return _ToolStrip;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ToolStrip = value;
			}
		}

		private ToolStripButton _cmdAdd;

		internal virtual ToolStripButton cmdAdd
		{
			get
			{
				return _cmdAdd;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdAdd_Click;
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

		internal virtual ToolStripButton cmdEdit
		{
			get
			{
				return _cmdEdit;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdEdit_Click;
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

		internal virtual ToolStripButton cmdDelete
		{
			get
			{
				return _cmdDelete;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdDelete_Click;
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

		internal virtual ToolStripButton cmdClose
		{
			get
			{
				return _cmdClose;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdClose_Click;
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

		internal virtual ToolStripButton cmdSave
		{
			get
			{
				return _cmdSave;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdSave_Click;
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

		internal virtual ToolStripButton cmdCancel
		{
			get
			{
				return _cmdCancel;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				EventHandler eventHandler = cmdCancel_Click;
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

		internal virtual ErrorProvider ErrorProvider1
		{
			get
			{
				return _ErrorProvider1;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_ErrorProvider1 = value;
			}
		}

		private GroupBox _GroupBox1;

		internal virtual GroupBox GroupBox1
		{
			get
			{
				return _GroupBox1;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_GroupBox1 = value;
			}
		}

		private Label _LabelTen;

		internal virtual Label LabelTen
		{
			get
			{
				return _LabelTen;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_LabelTen = value;
			}
		}

		private Label _LabelKhoi;

		internal virtual Label LabelKhoi
		{
			get
			{
				return _LabelKhoi;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_LabelKhoi = value;
			}
		}

		private Label _Label1;

		internal virtual Label Label1
		{
			get
			{
				return _Label1;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label1 = value;
			}
		}

		private Label _Label16;

		internal virtual Label Label16
		{
			get
			{
				return _Label16;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_Label16 = value;
			}
		}

		private TextBox _txtKhoi;

		internal virtual TextBox txtKhoi
		{
			get
			{
				return _txtKhoi;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_txtKhoi = value;
			}
		}

		private TextBox _txtTen;

		internal virtual TextBox txtTen
		{
			get
			{
				return _txtTen;
			}

			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				_txtTen = value;
			}
		}

		private Label _Label2;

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
	}
}
