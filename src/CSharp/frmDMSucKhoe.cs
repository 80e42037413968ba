/*
 * Keeps a two-field catalogue table in a grid with a browse mode and an entry mode. Load formats
 * three columns, binds rows fetched through cls and starts in browse mode. Add and Edit enable the
 * text boxes, disable the grid and swap the toolbar buttons; Save or Cancel go back through
 * ReloadDataGridView. The add and edit flags choose Save's branch, while ValueID, ValueMa and
 * ValueTen carry the selected row between the grid, the text boxes and the calls to cls.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.ComponentModel;
using System.Drawing;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using GarviLin.Machine;

namespace GarviLin.Catalogue
{
	[global::Microsoft.VisualBasic.CompilerServices.DesignerGenerated()]
	public partial class frmDMSucKhoe : System.Windows.Forms.Form
	{

		public frmDMSucKhoe()
		{
			// Load and Paint are wired here before InitializeComponent; the grid and toolbar
			// handlers are wired by the property setters when InitializeComponent assigns each
			// control.
			Load += frmDM_Load;
			Paint += frmDM_Paint;
			InitializeComponent();
		}

		private void FormatDataGridView()
		{
			mdlCommon.SetUpDataGridView(DataGridViewDM);
			DataGridViewDM.AllowUserToOrderColumns = false;
			DataGridViewDM.AllowUserToAddRows = false;

			// Column names equal the field constants so CheckSelectedGridView can read cells by
			// FieldID, FieldMa and FieldTen, and DataPropertyName binds each column to the
			// same-named column of the loaded table.
			DataGridViewTextBoxColumn Col0 = new System.Windows.Forms.DataGridViewTextBoxColumn(); // id
			Col0.Name = FieldID;
			Col0.DataPropertyName = FieldID;
			Col0.HeaderText = "id";
			Col0.Width = 10;
			Col0.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
			Col0.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
			Col0.ReadOnly = false;
			// Hidden, but it still holds the value that CheckSelectedGridView reads into ValueID
			// for update and delete.
			Col0.Visible = false;
			DataGridViewDM.Columns.Add(Col0);

			DataGridViewTextBoxColumn Col1 = new System.Windows.Forms.DataGridViewTextBoxColumn(); // Ma
			Col1.Name = FieldMa;
			Col1.DataPropertyName = FieldMa;
			Col1.HeaderText = HeadMa;
			Col1.Width = 100;
			Col1.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
			Col1.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
			Col1.ReadOnly = false;
			DataGridViewDM.Columns.Add(Col1);

			DataGridViewTextBoxColumn Col2 = new System.Windows.Forms.DataGridViewTextBoxColumn(); // Ten
			Col2.Name = FieldTen;
			Col2.DataPropertyName = FieldTen;
			Col2.HeaderText = HeadTen;
			Col2.Width = 400;
			Col2.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			Col2.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
			Col2.ReadOnly = false;
			DataGridViewDM.Columns.Add(Col2);
		}

		/// <summary>
		/// Copies the stored values into the text boxes, the direction opposite to GetValueFromUI.
		/// </summary>
		private void SetValueFromUI()
		{
			txtMa.Text = ValueMa;
			txtTen.Text = ValueTen;
		}

		private void GetValueFromUI()
		{
			ValueMa = txtMa.Text;
			ValueTen = txtTen.Text;
		}

		/// <summary>
		/// Every check runs instead of stopping at the first, so each bad box gets its error and
		/// the last failing check takes focus. Example: an empty code and a 60-character name fail
		/// the first and fourth checks, and focus ends on txtTen.
		/// </summary>
		private bool ValidForm()
		{
			var ret = true;

			this.ErrorProvider1.Dispose();
			if (Operators.CompareString(txtMa.Text, "", false) == 0)
			{
				ErrorProvider1.SetError(txtMa, "Bạn phải nhập mã!");
				txtMa.Focus();
				ret = false;
			}

			if (Operators.CompareString(txtTen.Text, "", false) == 0)
			{
				ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!");
				txtTen.Focus();
				ret = false;
			}

			if (txtMa.Text.Length > 5)
			{
				ErrorProvider1.SetError(txtMa, "Mã quá dài, chỉ được nhập 5 ký tự!");
				txtMa.Focus();
				ret = false;
			}

			if (txtTen.Text.Length > 50)
			{
				ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập 50 ký tự!");
				txtTen.Focus();
				ret = false;
			}
			return ret;
		}

		/// <summary>
		/// true shows Add, Edit, Delete and Close; false shows only Save and Cancel, so the two
		/// sets are never visible together.
		/// </summary>
		private void VisibleCmd(bool status)
		{
			cmdAdd.Visible = status;
			cmdEdit.Visible = status;
			cmdDelete.Visible = status;
			cmdClose.Visible = status;
			cmdSave.Visible = !status;
			cmdCancel.Visible = !status;
		}

		private void EnableTextBox(bool status)
		{
			txtMa.Enabled = status;
			txtTen.Enabled = status;
		}

		/// <summary>
		/// Rebinds the grid, returns to browse mode and shows ValueMa and ValueTen in the now
		/// disabled boxes.
		/// </summary>
		private void ReloadDataGridView()
		{
			DataGridViewDM.DataSource = cls.CatalogueLoad(TableName, "", "", "").DefaultView;
			VisibleCmd(true);
			EnableTextBox(false);
			DataGridViewDM.Enabled = true;
			SetValueFromUI();
		}

		/// <summary>
		/// Returns false with a message when no row is current, which stops Edit and Delete before
		/// they change mode or call cls.
		/// </summary>
		private bool CheckSelectedGridView()
		{
			var currentRow = DataGridViewDM.CurrentRow;
			if (currentRow != null)
			{
				ValueID = Conversions.ToInteger(currentRow.Cells[FieldID].Value);
				ValueMa = Conversions.ToString(currentRow.Cells[FieldMa].Value);
				ValueTen = Conversions.ToString(currentRow.Cells[FieldTen].Value);
				SetValueFromUI();
				return true;
			}
			else
			{
				mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
				return false;
			}
		}

		/// <summary>
		/// Returns true after showing a message when the code is already in the table, so callers
		/// skip the insert or update.
		/// </summary>
		private bool CheckExist(string Ma)
		{
			if (cls.CheckExist_Ma(TableName, FieldMa, Ma))
			{
				mdlMsg.Thongbao("Mã này đã tồn tại!", MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
				return true;
			}
			else
			{
				return false;
			}
		}

		private void ShowCaption()
		{
			this.Text = Header;
			LabelMa.Text = HeadMa;
			LabelTen.Text = HeadTen;
		}

		private void frmDM_Load(object sender, EventArgs e)
		{
			try
			{
				// Columns are added before the first bind, and loaded is set last so
				// SelectionChanged raised by binding is ignored; if any step throws, loaded stays
				// false.
				mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete);
				ShowCaption();
				FormatDataGridView();
				ReloadDataGridView();
				VisibleCmd(true);
				loaded = true;
			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
			}
		}

		private void frmDM_Paint(object sender, PaintEventArgs e)
		{
			Brush gbr = null;
			var rectToFill = new Rectangle(0, 0, Width, Height);
			// Fills the whole form with a vertical gradient; the brush is disposed after each
			// paint.
			gbr = new System.Drawing.Drawing2D.LinearGradientBrush(rectToFill, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90.0f);
			e.Graphics.FillRectangle(gbr, 0, 0, Width, Height);
			gbr.Dispose();
		}

		private void cmdAdd_Click(object sender, EventArgs e)
		{
			try
			{
				EnableTextBox(true);
				VisibleCmd(false);
				DataGridViewDM.Enabled = false;
				txtMa.Text = "";
				txtTen.Text = "";
				// Stays set until an insert succeeds or Cancel runs, so a duplicate code keeps the
				// form in entry mode.
				add = true;
			}
			catch (Exception)
			{
			}
		}

		private void cmdEdit_Click(object sender, EventArgs e)
		{
			try
			{
				if (!CheckSelectedGridView())
				{
					return;
				}
				EnableTextBox(true);
				VisibleCmd(false);
				DataGridViewDM.Enabled = false;
				edit = true;
			}
			catch (Exception)
			{
			}
		}

		private void cmdDelete_Click(object sender, EventArgs e)
		{
			try
			{
				if (CheckSelectedGridView())
					if (cls.CatalogueDelete(TableName, FieldID, ValueID))
						ReloadDataGridView();
			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
			}
		}

		private void cmdSave_Click(object sender, EventArgs e)
		{
			try
			{
				if (!ValidForm())
				{
					return;
				}

				// add is tested before edit, so if both were set the insert branch would run.
				if (add)
				{
					GetValueFromUI();
					if (!CheckExist(ValueMa))
					{
						cls.CatalogueInsert(TableName, FieldMa, ValueMa, FieldTen, ValueTen);
						ReloadDataGridView();
						add = false;
					}
				}
				else if (edit)
				{
					// ValueMa still holds the row's original code because GetValueFromUI runs only
					// after this test. Changing "A1" to "A2" checks "A2" for duplicates; keeping
					// "A1" updates directly, so the row is not reported as a duplicate of itself.
					if (Operators.CompareString(ValueMa, txtMa.Text, false) != 0)
					{
						if (!CheckExist(txtMa.Text))
						{
							GetValueFromUI();
							cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen);
							ReloadDataGridView();
							edit = false;
						}
					}
					else
					{
						GetValueFromUI();
						cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldMa, ValueMa, FieldTen, ValueTen);
						ReloadDataGridView();
						edit = false;
					}
				}
			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Critical, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
			}
		}

		private void cmdCancel_Click(object sender, EventArgs e)
		{
			// Discards the typed text by reloading and clears both flags so the next Save needs a
			// fresh Add or Edit.
			ReloadDataGridView();
			edit = false;
			add = false;
		}

		private void cmdClose_Click(object sender, EventArgs e)
		{
			Close();
		}

		private void DataGridViewDM_SelectionChanged(object sender, EventArgs e)
		{
			// Binding the data source raises SelectionChanged during load. Without this guard, an
			// empty grid would pop the "no record selected" message before the form is shown.
			// Rebinding later raises it while no row is current; that is skipped as well.
			if (!loaded || DataGridViewDM.CurrentRow == null)
			{
				return;
			}
			CheckSelectedGridView();
		}
	}
}
