/*
 * Maintains the svKhoi catalogue: a grid lists every row loaded through clsDanh_muc, and two text
 * boxes edit the Khoi code and the Ten_Khoi name. The toolbar switches between two modes. In
 * browse mode Add, Edit, Delete and Close are shown, the text boxes are locked and the grid is
 * usable. In edit mode only Save and Cancel are shown. The add and edit flags tell cmdSave_Click
 * which operation to finish, and ReloadDataGridView returns the form to browse mode. Each grid
 * selection copies the current row into ValueID, ValueKhoi and ValueTen and shows it in the text
 * boxes.
 */
using System;
using GarviLin.BLL;
using GarviLin.Entity.Entity;
using System.Data;
using Microsoft.VisualBasic;
using GarviLin.Catalogue.My;
using Microsoft.VisualBasic.CompilerServices;
using System.Drawing;
using System.Windows.Forms;

namespace GarviLin.Catalogue
{
    public partial class frmDMKhoiDaoTao : System.Windows.Forms.Form
    {
        /// <summary>
        /// Stores the function id and user in the shared mdlCommon fields before building controls.
        /// SetQuyenTruyCap must come after InitializeComponent, because that call creates the
        /// buttons it receives.
        /// </summary>
        public frmDMKhoiDaoTao(int _gFunctionID, Users _gobjUser)
        {
            // The handlers can be attached before InitializeComponent because Load and Paint only
            // fire once the form is shown.
            Load += frmDM_Load;
            Paint += frmDM_Paint;
            // This call is required by the Windows Form Designer.

            mdlCommon.gFunctionID = _gFunctionID;
            mdlCommon.gobjUser = _gobjUser;
            InitializeComponent();
            mdlCommon.SetQuyenTruyCap(cmdSave, cmdAdd, cmdEdit, cmdDelete);
        }

        /// <summary>
        /// Leaves mdlCommon and the button permissions untouched, so a later save uses whichever
        /// user mdlCommon.gobjUser already holds.
        /// </summary>
        public frmDMKhoiDaoTao()
        {
            Load += frmDM_Load;
            Paint += frmDM_Paint;
            // This call is required by the Windows Form Designer.
            InitializeComponent();
        }

        //Chinh sua danh muc
        #region Constants
        private const string Header = "Danh Mục Khối Đào Tạo";
        /// <summary>
        /// These names are used both as grid column names and as column names passed to
        /// clsDanh_muc, so they must match the columns CatalogueLoad returns.
        /// </summary>
        private const string TableName = "svKhoi";
        private const string FieldID = "ID_Khoi";
        private const string FieldKhoi = "Khoi";
        private const string FieldTen = "Ten_Khoi";
        private const string HeadKhoi = "Khối";
        private const string HeadTen = "Tên Khối";
        #endregion Constants

        #region Variables
        /// <summary>
        /// Set by cmdAdd_Click or cmdEdit_Click, and cleared by a successful save or by Cancel.
        /// cmdSave_Click tests add before edit.
        /// </summary>
        bool add;
        bool edit;
        /// <summary>
        /// Becomes true only at the end of Load, so the selection handler ignores events raised
        /// while the grid is first bound.
        /// </summary>
        bool loaded;
        clsDanh_muc cls = new clsDanh_muc();
        string CurrentID = "";
        int Index = -1;
        /// <summary>
        /// Cache of the selected row. After GetValueFromUI it holds the typed values instead; until
        /// then, ValueKhoi keeps the original code that the edit path compares against.
        /// </summary>
        int ValueID;
        string ValueKhoi = "";
        string ValueTen = "";


        #endregion Variables

        #region Sub
        /// <summary>
        /// Builds the three columns by hand and is called once, before the first binding.
        /// DataPropertyName ties each column to the DataTable column of the same name.
        /// </summary>
        private void FormatDataGridView()
        {
            // Set up DataGridView properties.
            mdlCommon.SetUpDataGridView(DataGridViewDM);
            // Prevent the user from adding rows if AllowUserToAddRows
            // isn't set to false at design time.
            DataGridViewDM.AllowUserToOrderColumns = false;
            DataGridViewDM.AllowUserToAddRows = false;

            System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn_ID = new System.Windows.Forms.DataGridViewTextBoxColumn();
            {
                DataGridViewTextBoxColumn_ID.Name = FieldID;
                DataGridViewTextBoxColumn_ID.DataPropertyName = FieldID;
                DataGridViewTextBoxColumn_ID.HeaderText = "id";
                DataGridViewTextBoxColumn_ID.Width = 10;
                DataGridViewTextBoxColumn_ID.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                DataGridViewTextBoxColumn_ID.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
                DataGridViewTextBoxColumn_ID.ReadOnly = false;
                // Hidden but kept in the grid, so CheckSelectedGridView can still read the row id
                // through r.Cells[FieldID].
                DataGridViewTextBoxColumn_ID.Visible = false;
            }
            DataGridViewDM.Columns.Add(DataGridViewTextBoxColumn_ID);

            System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn_Khoi = new System.Windows.Forms.DataGridViewTextBoxColumn();
            {
                DataGridViewTextBoxColumn_Khoi.Name = FieldKhoi;
                DataGridViewTextBoxColumn_Khoi.DataPropertyName = FieldKhoi;
                DataGridViewTextBoxColumn_Khoi.HeaderText = HeadKhoi;
                DataGridViewTextBoxColumn_Khoi.Width = 100;
                DataGridViewTextBoxColumn_Khoi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter;
                DataGridViewTextBoxColumn_Khoi.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
                DataGridViewTextBoxColumn_Khoi.ReadOnly = false;
            }
            DataGridViewDM.Columns.Add(DataGridViewTextBoxColumn_Khoi);

            System.Windows.Forms.DataGridViewTextBoxColumn DataGridViewTextBoxColumn_Ten_khoi = new System.Windows.Forms.DataGridViewTextBoxColumn();
            {
                DataGridViewTextBoxColumn_Ten_khoi.Name = FieldTen;
                DataGridViewTextBoxColumn_Ten_khoi.DataPropertyName = FieldTen;
                DataGridViewTextBoxColumn_Ten_khoi.HeaderText = HeadTen;
                DataGridViewTextBoxColumn_Ten_khoi.Width = 200;
                DataGridViewTextBoxColumn_Ten_khoi.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft;
                DataGridViewTextBoxColumn_Ten_khoi.HeaderCell.Style.Alignment = DataGridViewContentAlignment.TopCenter;
                DataGridViewTextBoxColumn_Ten_khoi.ReadOnly = false;
            }
            DataGridViewDM.Columns.Add(DataGridViewTextBoxColumn_Ten_khoi);
        }

        /// <summary>
        /// Copies the cached values into the text boxes, which is the opposite direction to
        /// GetValueFromUI.
        /// </summary>
        private void SetValueFromUI()
        {
            txtKhoi.Text = ValueKhoi;
            txtTen.Text = ValueTen;
        }

        /// <summary>
        /// Copies the text boxes into the cache. In the edit path it is called only after the old
        /// code has been compared.
        /// </summary>
        private void GetValueFromUI()
        {
            ValueKhoi = txtKhoi.Text;
            ValueTen = txtTen.Text;

        }

        /// <summary>
        /// All four checks always run, so several errors can be set at once, and focus ends on the
        /// last failing box. Example: Khoi "ABCDEF" with an empty name sets the name error first,
        /// then the length error, and focus stays on txtKhoi.
        /// </summary>
        private bool ValidForm()
        {
            bool kq = true;
            // Clear all previous error messages
            ErrorProvider1.Dispose();
            // Validate input
            if (txtKhoi.Text == "")
            {
                ErrorProvider1.SetError(txtKhoi, "Bạn phải nhập Khối đào tạo!");
                txtKhoi.Focus();
                kq = false;
            }
            if (txtTen.Text == "")
            {
                ErrorProvider1.SetError(txtTen, "Bạn phải nhập tên!");
                txtTen.Focus();
                kq = false;
            }
            // An empty Khoi has length 0 and passes this check, so only the empty-field message is
            // set for it.
            if (txtKhoi.Text.Length > 5)
            {
                ErrorProvider1.SetError(txtKhoi, "Mã quá dài, chỉ được nhập " + 5 + " ký tự!");
                txtKhoi.Focus();
                kq = false;
            }
            if (txtTen.Text.Length > 50)
            {
                ErrorProvider1.SetError(txtTen, "Tên quá dài, chỉ được nhập " + 50 + " ký tự!");
                txtTen.Focus();
                kq = false;
            }
            return kq;

        }

        /// <summary>
        /// true gives browse mode and false gives edit mode. The two button groups are always shown
        /// oppositely.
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
            txtKhoi.Enabled = status;
            txtTen.Enabled = status;
        }

        /// <summary>
        /// Reloads the whole table with empty filters and binds its DefaultView. Rebinding may
        /// raise SelectionChanged, which refreshes the cache from the new current row.
        /// SetValueFromUI then shows the cached values, or the previous ones when no row is
        /// current.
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
        /// Reads the current row by column name through the VisualBasic Conversions helpers. It is
        /// shared by Edit, Delete and the selection handler. With no current row it shows a message
        /// and returns false, and the cache stays unchanged.
        /// </summary>
        private bool CheckSelectedGridView()
        {
            DataGridViewRow r = DataGridViewDM.CurrentRow;
            if (r != null)
            {
                ValueID = ((Conversions.ToInteger(r.Cells[FieldID].Value)));
                ValueKhoi = ((Conversions.ToString(r.Cells[FieldKhoi].Value)));
                ValueTen = ((Conversions.ToString(r.Cells[FieldTen].Value)));
                SetValueFromUI();
                return true;
            }
            else
            {
                mdlMsg.Thongbao("Bạn chưa chọn bản ghi nào !", MsgBoxStyle.OkOnly, "Thông báo", ContentAlignment.MiddleCenter);
                return false;
            }
        }

        /// <summary>
        /// Returns true when the code already exists in the Khoi column, and shows the message
        /// itself, so callers simply stop.
        /// </summary>
        private bool CheckExist(string Khoi)
        {
            if (cls.CheckExist_Ma(TableName, FieldKhoi, Khoi))
            {
                mdlMsg.Thongbao("\"" + Khoi + "\" đã tồn tại!", MsgBoxStyle.Information, "Thông báo", ContentAlignment.MiddleCenter);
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
            LabelKhoi.Text = HeadKhoi;
            LabelTen.Text = HeadTen;
        }
        #endregion Sub

        #region Events
        //Events form
        private void frmDM_Load(object sender, System.EventArgs e)
        {
            try
            {
                // The columns must exist before ReloadDataGridView binds data. The loaded flag is
                // set last, so selection events raised during the first binding are skipped.
                ShowCaption();
                FormatDataGridView();
                ReloadDataGridView();
                VisibleCmd(true); //Cho phep hien thi cac command
                loaded = true;
            }
            catch (Exception ex)
            {
                mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
            }
        }

        private void frmDM_Paint(object sender, System.Windows.Forms.PaintEventArgs e)
        {
            Brush brush;
            // Tạo brush với gradient theo chiều dọc.
            Rectangle rect = new Rectangle(0, 0, this.Width, this.Height);
            // The rectangle covers the whole form size, so the gradient fills the entire
            // background. A new brush is created and disposed on every paint.
            brush = new System.Drawing.Drawing2D.LinearGradientBrush(rect, mdlCommon.gBgColor1, mdlCommon.gBgColor2, 90f);
            e.Graphics.FillRectangle(brush, 0, 0, this.Width, this.Height);
            brush.Dispose();
        }
        //Events controls
        private void cmdAdd_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Clears only the text boxes, not the cache. Disabling the grid stops selection
                // changes from overwriting the cache while a new entry is typed.
                EnableTextBox(true);
                VisibleCmd(false);
                DataGridViewDM.Enabled = false;
                txtKhoi.Text = ""; txtTen.Text = "";
                add = true;
            }
            catch (Exception ex)
            {
            }
        }


        private void cmdEdit_Click(object sender, System.EventArgs e)
        {
            try
            {
                // Refreshes the cache from the current row first, so ValueKhoi holds the original
                // code that cmdSave_Click compares against. With no row selected, the mode does
                // not change.
                if (!CheckSelectedGridView()) { return; }
                EnableTextBox(true);
                VisibleCmd(false);
                DataGridViewDM.Enabled = false;
                edit = true;
            }
            catch (Exception ex)
            {
            }
        }


        private void cmdDelete_Click(object sender, System.EventArgs e)
        {
            try
            {
                //Delete
                if (CheckSelectedGridView()) { if (cls.CatalogueDelete(TableName, FieldID, ValueID)) ReloadDataGridView(); }
            }
            catch (Exception ex)
            {
                mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
            }
        }


        private void cmdSave_Click(object sender, System.EventArgs e)
        {
            DataTable dt;
            DataTable dt3;
            try
            {
                // Validation runs before either path, so an invalid form leaves the mode and flags
                // unchanged.
                if (!ValidForm()) { return; }
                if (add)
                {
                    // The text is read into the cache first, so CheckExist tests the newly typed
                    // code.
                    GetValueFromUI();
                    // count receives the new row's id by reloading the rows filtered on the new
                    // code and taking the first one, or 0 when CatalogueInsert returns false. dt3
                    // then looks for an access row for the current user with that id and all other
                    // keys 0.
                    if (!CheckExist(ValueKhoi))
                    {
                        //Thêm
                        int count = cls.CatalogueInsert(TableName, FieldKhoi, ValueKhoi, FieldTen, ValueTen) ? Conversions.ToInteger(cls.CatalogueLoad(TableName, FieldKhoi, ValueKhoi, "").Rows[0][FieldID]) : 0;
                        //Nếu có administor cho phép thêm dữ liệu vào cho Admin 
                        dt3 = cls.CatalogueLoad_STR("select * from htUsersAccessKhoi where ID_khoa=0 and Khoa_hoc=0 and ID_nganh=0 and ID_chuyen_nganh=0 and ID_Khoi="+count+" And UserID="+mdlCommon.gobjUser.UserID);
                        // Looks up the ADMIN user row. It is used only when the current user had
                        // no access row for the new id.
                        dt = cls.CatalogueLoad_STR("select * from htUsers where UserName=N'ADMIN'");
                        // Inserts the access row for the current user, then for ADMIN if that user
                        // exists and still lacks one. When the current user is ADMIN, the second
                        // lookup finds the row just inserted, so no second row is added.
                        if (dt3.Rows.Count <= 0)
                        {
                            string query = "insert into htUsersAccessKhoi(UserID,ID_Khoi,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) ";
                            query += " Values(" + mdlCommon.gobjUser.UserID + "," + count + ",0,0,0,0)";
                            cls.CatalogueExcute(query);
                            if (dt.Rows.Count > 0)
                            {
                                dt3 = cls.CatalogueLoad_STR("select * from htUsersAccessKhoi where ID_khoa=0 and Khoa_hoc=0 and ID_nganh=0 and ID_chuyen_nganh=0 and ID_Khoi="+count+" And UserID="+dt.Rows[0]["UserID"]);
                                if (dt3.Rows.Count <= 0)
                                {
                                    query = "insert into htUsersAccessKhoi(UserID,ID_Khoi,ID_khoa,Khoa_hoc,ID_nganh,ID_chuyen_nganh) ";
                                    query += " Values(" + dt.Rows[0]["UserID"] + "," + count + ",0,0,0,0)";
                                    cls.CatalogueExcute(query);
                                }                                
                            }
                        }
                        //Hien thi
                        ReloadDataGridView();
                        // If CheckExist found a duplicate, this is not reached: add stays true and
                        // the form stays in edit mode, so the code can be changed and saved again.
                        add = false;
                    }
                }
                else
                    if (edit)
                    {
                        // Ordinal comparison of the original code with the typed one, so the
                        // duplicate check runs only when the code changed. Example: "K1" kept as
                        // "K1" skips it, while "k1" differs and is checked.
                        if ((string.CompareOrdinal(ValueKhoi, txtKhoi.Text)) != 0)
                        {
                            if (!CheckExist(txtKhoi.Text))
                            {
                                // Called only after the comparison above, because until now
                                // ValueKhoi had to hold the original code.
                                GetValueFromUI();
                                //Cap nhat
                                cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldKhoi, ValueKhoi, FieldTen, ValueTen);
                                ReloadDataGridView();
                                edit = false;
                            }
                        }
                        else
                        {
                            GetValueFromUI();
                            //Cap nhat
                            cls.CatalogueUpdate(TableName, FieldID, ValueID, FieldKhoi, ValueKhoi, FieldTen, ValueTen);
                            ReloadDataGridView();
                            edit = false;
                        }
                    }
            }
            catch (Exception ex)
            {
                mdlMsg.Thongbao(ex.Message, MsgBoxStyle.Information, "Thông báo", System.Drawing.ContentAlignment.MiddleCenter);
            }
        }


        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            // Returns to browse mode and shows the cached values again, discarding whatever was
            // typed. It then clears both flags.
            ReloadDataGridView();
            edit = false;
            add = false;
        }


        private void cmdClose_Click(object sender, System.EventArgs e)
        {
            this.Close();
        }

        #endregion Events

        #region Events DataGridView

        //Event DataGridViewDM
        private void DataGridViewDM_SelectionChanged(object sender, System.EventArgs e)
        {
            // Selection changes raised before Load completes are ignored, which keeps the
            // empty-grid message from appearing while the form is being built.
            // Rebinding later raises it while no row is current; that is skipped as well.
            if (!loaded || DataGridViewDM.CurrentRow == null)
            {

            }
            else
                CheckSelectedGridView();
        }
       
        #endregion Events DataGridView

    }
}
