/*
 * Shows a one-column catalogue table in a grid and lets the user add, rename or delete its entries
 * through the `clsDanh_muc` business object. The form runs in two modes. In browsing mode the grid
 * is live and the Add/Edit/Delete/Close buttons are shown. In editing mode the text box is enabled
 * and only Save/Cancel are shown. Selecting a row copies its ID and name into `ValueID` and
 * `ValueTen` and into the text box. Save then reads the text box back and inserts or updates,
 * depending on which of the `add` and `edit` flags is set. `ReloadDataGridView` rebinds the table
 * and returns the form to browsing mode.
 */
using System;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;
using System.Drawing.Drawing2D;

namespace GarviLin.Catalogue
{
	public partial class frmDMDoiTuongHocPhi
	{
		/// <summary>
		/// Set by the Add and Edit buttons and cleared after a save or cancel; if neither is set,
		/// Save validates and then does nothing.
		/// </summary>
		private bool add;
		private bool edit;
		/// <summary>
		/// Stays false until `frmDM_Load` has finished, so selection events raised while the grid
		/// is first bound are ignored.
		/// </summary>
		private bool loaded;
		private const string Header = "Danh Mục Đối tượng chính sách";
		private const string TableName = "svDoiTuongHocPhi";

		/// <summary>
		/// These names serve both as grid column names and as field names in the business-object
		/// calls, so they must match the columns that `CatalogueLoad` returns.
		/// </summary>
		private const string FieldID = "ID_doi_tuong_hoc_phi";
		private const string FieldTen = "Ten_doi_tuong_hoc_phi";

		private const string HeadTen = "Tên đối tượng";

		private BLL.clsDanh_muc cls;
		private string CurrentID;
		private int Index;
		/// <summary>
		/// Holds the current record: filled from the grid row by `CheckSelectedGridView`, or from
		/// the text box by `GetValueFromUI`.
		/// </summary>
		private int ValueID;
		private string ValueKhoi;
		private string ValueTen;

		/// <summary>
		/// Stores the function ID and user in shared `mdlCommon` state before building controls;
		/// access rights are applied only after `InitializeComponent`, because the buttons exist
		/// only from then on.
		/// </summary>
		public frmDMDoiTuongHocPhi(int _gFunctionID, Entity.Entity.Users _gobjUser)
		{
			Load += new System.EventHandler(frmDM_Load);
			Paint += new System.Windows.Forms.PaintEventHandler(frmDM_Paint);
			add = false;
			edit = false;
			loaded = false;
			cls = new BLL.clsDanh_muc();
			CurrentID = "";
			Index = -1;
			ValueID = 0;
			ValueKhoi = "";
			ValueTen = "";
			mdlCommon.gFunctionID = _gFunctionID;
			mdlCommon.gobjUser = _gobjUser;
			InitializeComponent();

			// Chỉnh sửa quyền hạn:




			mdlCommon.SetQuyenTruyCap(cmdSave, this.cmdAdd, cmdEdit, cmdDelete);
		}

		/// <summary>
		/// The hidden ID column lets `CheckSelectedGridView` read the key of the current row even
		/// though the user never sees it.
		/// </summary>
		private void FormatDataGridView()
		{
			mdlCommon.SetUpDataGridView(DataGridViewDM);
			DataGridViewDM.AllowUserToOrderColumns = false;
			DataGridViewDM.AllowUserToAddRows = false;

			DataGridViewTextBoxColumn Col_ID;

			Col_ID = new DataGridViewTextBoxColumn();
			Col_ID.Name = FieldID;
			Col_ID.DataPropertyName = FieldID;
			Col_ID.HeaderText = "id";
			Col_ID.Width = 10;
			Col_ID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
			Col_ID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
			Col_ID.ReadOnly = false;
			Col_ID.Visible = false;
			DataGridViewDM.Columns.Add(Col_ID);

			DataGridViewTextBoxColumn Col_Ten;
			Col_Ten = new DataGridViewTextBoxColumn();
			Col_Ten.Name = FieldTen;
			Col_Ten.DataPropertyName = FieldTen;
			Col_Ten.HeaderText = HeadTen;
			Col_Ten.Width = 200;
			Col_Ten.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
			Col_Ten.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
			Col_Ten.ReadOnly = false;
			DataGridViewDM.Columns.Add(Col_Ten);

		}

		private void SetValueFromUI()
		{
			txtTen.Text = ValueTen;
		}
		private void GetValueFromUI()
		{
			ValueTen = txtTen.Text;
		}
		/// <summary>
		/// Checks the rules in order and stops at the first failure, focusing the text box: an
		/// empty name fails first, and a 51-character name fails the length rule.
		/// </summary>
		private bool ValidForm()
		{
			bool functionReturnValue = false;

			ErrorProvider1.Dispose();

			functionReturnValue = true;

			if (Strings.Len(txtTen.Text) == 0)
			{
				ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!");
				txtTen.Focus();
				functionReturnValue = false;
				return functionReturnValue;
			}



			if ((txtTen.Text.Length > 50))
			{
				ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập 50 ký tự!");
				txtTen.Focus();
				functionReturnValue = false;
				return functionReturnValue;
			}

			return functionReturnValue;

		}
		/// <summary>
		/// Passing true gives browsing mode; passing false gives editing mode, where only Save and
		/// Cancel remain.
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
			txtTen.Enabled = status;
		}


		/// <summary>
		/// Rebinds the whole table with empty filter arguments, then shows `ValueTen`, which still
		/// holds the last selected or saved name.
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
		/// Reads the ID cell with `Conversions.ToInteger`; when no row is current, shows a message
		/// and returns false so callers stop.
		/// </summary>
		private bool CheckSelectedGridView()
		{
			var currentRow = DataGridViewDM.CurrentRow;
			if (currentRow != null)
			{
				ValueID = Conversions.ToInteger(currentRow.Cells[FieldID].Value);
				ValueTen = Conversions.ToString(currentRow.Cells[FieldTen].Value);
				SetValueFromUI();
				return true;
			}
			else
			{
				mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter);
				return false;
			}
		}
		private bool CheckExist(string Khoi)
		{
			bool functionReturnValue = false;
			return functionReturnValue;
		}
		private void ShowCaption()
		{
			this.Text = Header;
			LabelTen.Text = HeadTen;
		}
		#region Events

		private void frmDM_Load(object sender, System.EventArgs e)
		{
			try
			{
				ShowCaption();
				FormatDataGridView();
				ReloadDataGridView();
				VisibleCmd(true);
				loaded = true;
			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);

			}
		}
		/// <summary>
		/// Fills the whole form with a gradient between the two shared background colours at a
		/// 90-degree angle.
		/// </summary>
		private void frmDM_Paint(System.Object sender, System.Windows.Forms.PaintEventArgs e)
		{
			Brush aBrush;
			Rectangle MyRectangle = new Rectangle(0, 0, this.Width, this.Height);
			aBrush = new LinearGradientBrush(MyRectangle, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90);
			e.Graphics.FillRectangle(aBrush, 0, 0, this.Width, this.Height);
			aBrush.Dispose();
		}

		/// <summary>
		/// Clears only the text box; `ValueID` keeps the last selected row, but the insert path
		/// does not use it.
		/// </summary>
		private void cmdAdd_Click(System.Object sender, System.EventArgs e)
		{
			try
			{
				EnableTextBox(true);
				VisibleCmd(false);
				DataGridViewDM.Enabled = false;
				txtTen.Text = "";
				add = true;
			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);
			}
		}

		/// <summary>
		/// Loads the selected row first, so that Save updates that row's ID.
		/// </summary>
		private void cmdEdit_Click(System.Object sender, System.EventArgs e)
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
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);
			}
		}

		/// <summary>
		/// Refuses the delete when the ID is referenced in `svDanhSachDoiTuongHocPhi`; otherwise it
		/// asks for confirmation, and it reloads the grid only when `CatalogueDelete` returns true.
		/// </summary>
		private void cmdDelete_Click(System.Object sender, System.EventArgs e)
		{
			try
			{
				if (CheckSelectedGridView())
				{
					if (!cls.CheckExistDelete("svDanhSachDoiTuongHocPhi", FieldID, ValueID))
					{
						if (mdlMsg.Thongbao("Chắc chắn bạn có muốn xóa bản ghi này không ?", MsgBoxStyle.YesNo | MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter) == MsgBoxResult.Yes)
						{
							if (cls.CatalogueDelete(TableName, FieldID,Conversions.ToLong(ValueID)))
								ReloadDataGridView();
						}

					}
					else
					{
						mdlMsg.Thongbao("Dữ liệu danh mục này đã được sử dụng ở chức năng  Lập danh sách đối tượng nộp học phí, Bạn không thể xóa được", MsgBoxStyle.Critical, "Thông báo", ContentAlignment.MiddleCenter);
					}
				}

			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);
			}
		}

		/// <summary>
		/// The mode flag is cleared only after the reload, so an exception leaves the form in
		/// editing mode with the flag set and the user can retry.
		/// </summary>
		private void cmdSave_Click(System.Object sender, System.EventArgs e)
		{
			try
			{
				if (!(ValidForm()))
					return;
				if (add)
				{
					GetValueFromUI();
					cls.CatalogueInsert(TableName, FieldTen, ValueTen);
					ReloadDataGridView();
					add = false;
				}
				else if (edit)
				{
					GetValueFromUI();
					cls.CatalogueUpdate(TableName, FieldID, Conversions.ToLong(ValueID), FieldTen, ValueTen, "", "");
					ReloadDataGridView();
					edit = false;
				}

			}
			catch (Exception ex)
			{
				mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);
			}
		}

		/// <summary>
		/// Reloading discards the typed text and shows the last stored name again.
		/// </summary>
		private void cmdCancel_Click(System.Object sender, System.EventArgs e)
		{
			ReloadDataGridView();
			edit = false;
			add = false;
		}
		private void cmdClose_Click(System.Object sender, System.EventArgs e)
		{
			this.Close();
		}

		private void DataGridViewDM_SelectionChanged(object sender, System.EventArgs e)
		{
			// SelectionChanged fires while the grid is being bound during Load; until loaded is
			// set, ignore it so CheckSelectedGridView does not show its no-selection message.
			// Rebinding later raises it while no row is current; that is skipped as well.
			if (!(loaded) || DataGridViewDM.CurrentRow == null)
				return;

			CheckSelectedGridView();
		}
		#endregion
	}
}
