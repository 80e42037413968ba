/*
 * Builds the form's controls in InitializeComponent and releases them in Dispose; the error
 * provider is created inside the components container, so disposing that container releases it
 * too.
 */
using System.Collections.Generic;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using GarviLin.BLL;
using GarviLin.Entity.Entity;
using GarviLin.Catalogue.My;
using System.Drawing;
using System.Diagnostics;
using System.Windows.Forms;
namespace GarviLin.Catalogue
{
	public partial class frmDMKhoiDaoTao : System.Windows.Forms.Form
	{
		
		[System.Diagnostics.DebuggerNonUserCode()]
		protected override void Dispose(bool disposing)
		{
			// The base Dispose sits in the finally block so the form itself is still released even
			// when disposing the designer components throws.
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
		
		/// <summary>
		/// Save and Cancel start hidden, so the form opens in browse mode with only Add, Edit,
		/// Delete and Close shown.
		/// </summary>
		[System.Diagnostics.DebuggerStepThrough()]
		private void InitializeComponent()
		{
			this.components = new System.ComponentModel.Container();
			this.DataGridViewDM = new System.Windows.Forms.DataGridView();
			this.ToolStrip = new System.Windows.Forms.ToolStrip();
			this.ErrorProvider1 = new System.Windows.Forms.ErrorProvider(this.components);
			this.txtTen = new System.Windows.Forms.TextBox();
			this.txtKhoi = new System.Windows.Forms.TextBox();
			this.Label16 = new System.Windows.Forms.Label();
			this.Label1 = new System.Windows.Forms.Label();
			this.LabelKhoi = new System.Windows.Forms.Label();
			this.LabelTen = new System.Windows.Forms.Label();
			this.GroupBox1 = new System.Windows.Forms.GroupBox();
			this.Label2 = new System.Windows.Forms.Label();
			this.cmdAdd = new System.Windows.Forms.ToolStripButton();
			this.cmdEdit = new System.Windows.Forms.ToolStripButton();
			this.cmdDelete = new System.Windows.Forms.ToolStripButton();
			this.cmdClose = new System.Windows.Forms.ToolStripButton();
			this.cmdSave = new System.Windows.Forms.ToolStripButton();
			this.cmdCancel = new System.Windows.Forms.ToolStripButton();
			((System.ComponentModel.ISupportInitialize)this.DataGridViewDM).BeginInit();
			this.ToolStrip.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)this.ErrorProvider1).BeginInit();
			this.GroupBox1.SuspendLayout();
			this.SuspendLayout();
			//
			//DataGridViewDM
			//
			this.DataGridViewDM.Anchor = (AnchorStyles)((int)AnchorStyles.Top | (int)AnchorStyles.Bottom | (int)AnchorStyles.Left | (int)AnchorStyles.Right);
			this.DataGridViewDM.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
			this.DataGridViewDM.Location = new System.Drawing.Point(0, 157);
			this.DataGridViewDM.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.DataGridViewDM.Name = "DataGridViewDM";
			this.DataGridViewDM.ReadOnly = true;
			this.DataGridViewDM.Size = new System.Drawing.Size(566, 365);
			this.DataGridViewDM.TabIndex = 35;
			//
			//ToolStrip
			//
			this.ToolStrip.Font = new System.Drawing.Font("Arial", 10f);
			this.ToolStrip.ImeMode = ImeMode.NoControl;
			this.ToolStrip.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {this.cmdAdd, this.cmdEdit, this.cmdDelete, this.cmdClose, this.cmdSave, this.cmdCancel});
			this.ToolStrip.Location = new System.Drawing.Point(0, 0);
			this.ToolStrip.Name = "ToolStrip";
			this.ToolStrip.RenderMode = ToolStripRenderMode.Professional;
			this.ToolStrip.Size = new System.Drawing.Size(566, 25);
			this.ToolStrip.TabIndex = 33;
			this.ToolStrip.Text = "ToolStrip1";
			//
			//ErrorProvider1
			//
			this.ErrorProvider1.ContainerControl = this;
			//
			//txtTen
			//
			this.txtTen.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.txtTen.Location = new System.Drawing.Point(134, 88);
			this.txtTen.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.txtTen.MaxLength = 50;
			this.txtTen.Name = "txtTen";
			this.txtTen.Size = new System.Drawing.Size(353, 23);
			this.txtTen.TabIndex = 1;
			//
			//txtKhoi
			//
			this.txtKhoi.BackColor = System.Drawing.SystemColors.ControlLightLight;
			this.txtKhoi.Location = new System.Drawing.Point(134, 62);
			this.txtKhoi.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.txtKhoi.MaxLength = 20;
			this.txtKhoi.Name = "txtKhoi";
			this.txtKhoi.Size = new System.Drawing.Size(199, 23);
			this.txtKhoi.TabIndex = 0;
			//
			//Label16
			//
			this.Label16.BackColor = System.Drawing.Color.Transparent;
			this.Label16.ForeColor = System.Drawing.Color.Red;
			this.Label16.Location = new System.Drawing.Point(348, 55);
			this.Label16.Name = "Label16";
			this.Label16.Size = new System.Drawing.Size(28, 30);
			this.Label16.TabIndex = 80;
			this.Label16.Text = "(*)";
			this.Label16.TextAlign = ContentAlignment.MiddleRight;
			//
			//Label1
			//
			this.Label1.BackColor = System.Drawing.Color.Transparent;
			this.Label1.ForeColor = System.Drawing.Color.Red;
			this.Label1.Location = new System.Drawing.Point(499, 81);
			this.Label1.Name = "Label1";
			this.Label1.Size = new System.Drawing.Size(28, 30);
			this.Label1.TabIndex = 81;
			this.Label1.Text = "(*)";
			this.Label1.TextAlign = ContentAlignment.MiddleRight;
			//
			//LabelKhoi
			//
			this.LabelKhoi.AutoSize = true;
			this.LabelKhoi.BackColor = System.Drawing.Color.Transparent;
			this.LabelKhoi.Location = new System.Drawing.Point(88, 65);
			this.LabelKhoi.Name = "LabelKhoi";
			this.LabelKhoi.Size = new System.Drawing.Size(40, 16);
			this.LabelKhoi.TabIndex = 82;
			this.LabelKhoi.Text = "Khối:";
			//
			//LabelTen
			//
			this.LabelTen.AutoSize = true;
			this.LabelTen.BackColor = System.Drawing.Color.Transparent;
			this.LabelTen.Location = new System.Drawing.Point(61, 91);
			this.LabelTen.Name = "LabelTen";
			this.LabelTen.Size = new System.Drawing.Size(67, 16);
			this.LabelTen.TabIndex = 83;
			this.LabelTen.Text = "Tên khối:";
			//
			//GroupBox1
			//
			this.GroupBox1.BackColor = System.Drawing.Color.Transparent;
			this.GroupBox1.Controls.Add(this.Label2);
			this.GroupBox1.Controls.Add(this.LabelTen);
			this.GroupBox1.Controls.Add(this.LabelKhoi);
			this.GroupBox1.Controls.Add(this.Label1);
			this.GroupBox1.Controls.Add(this.Label16);
			this.GroupBox1.Controls.Add(this.txtKhoi);
			this.GroupBox1.Controls.Add(this.txtTen);
			this.GroupBox1.Dock = DockStyle.Top;
			this.GroupBox1.Location = new System.Drawing.Point(0, 25);
			this.GroupBox1.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.GroupBox1.Name = "GroupBox1";
			this.GroupBox1.Padding = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.GroupBox1.Size = new System.Drawing.Size(566, 124);
			this.GroupBox1.TabIndex = 34;
			this.GroupBox1.TabStop = false;
			//
			//Label2
			//
			this.Label2.Anchor = (AnchorStyles)((int)AnchorStyles.Top | (int)AnchorStyles.Left | (int)AnchorStyles.Right);
			this.Label2.AutoSize = true;
			this.Label2.BackColor = System.Drawing.Color.Transparent;
			this.Label2.Font = new System.Drawing.Font("Arial", 15.75f, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, (byte)0);
			this.Label2.Location = new System.Drawing.Point(158, 20);
			this.Label2.Name = "Label2";
			this.Label2.Size = new System.Drawing.Size(244, 24);
			this.Label2.TabIndex = 84;
			this.Label2.Text = "Danh mục khối đào tạo";
			//
			//cmdAdd
			//
			this.cmdAdd.Image = My.Resources.Resources.Add;
			this.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdAdd.Name = "cmdAdd";
			this.cmdAdd.Size = new System.Drawing.Size(64, 22);
			this.cmdAdd.Text = "Thêm";
			//
			//cmdEdit
			//
			this.cmdEdit.Image = My.Resources.Resources.Edit;
			this.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdEdit.Name = "cmdEdit";
			this.cmdEdit.Size = new System.Drawing.Size(54, 22);
			this.cmdEdit.Text = "Sửa";
			//
			//cmdDelete
			//
			this.cmdDelete.Image = My.Resources.Resources.Delete;
			this.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdDelete.Name = "cmdDelete";
			this.cmdDelete.Size = new System.Drawing.Size(52, 22);
			this.cmdDelete.Text = "Xoá";
			//
			//cmdClose
			//
			this.cmdClose.Image = My.Resources.Resources.Close;
			this.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdClose.Name = "cmdClose";
			this.cmdClose.Size = new System.Drawing.Size(65, 22);
			this.cmdClose.Text = "Thoát";
			//
			//cmdSave
			//
			this.cmdSave.Image = My.Resources.Resources.Save;
			this.cmdSave.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdSave.Name = "cmdSave";
			this.cmdSave.Size = new System.Drawing.Size(53, 22);
			this.cmdSave.Text = "Lưu";
			this.cmdSave.Visible = false;
			//
			//cmdCancel
			//
			this.cmdCancel.Image = My.Resources.Resources.Cancel;
			this.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta;
			this.cmdCancel.Name = "cmdCancel";
			this.cmdCancel.Size = new System.Drawing.Size(52, 22);
			this.cmdCancel.Text = "Hủy";
			this.cmdCancel.Visible = false;
			//
			//frmDMKhoiDaoTao
			//
			this.AutoScaleDimensions = new System.Drawing.SizeF(7f, 16f);
			this.AutoScaleMode = AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(566, 522);
			this.Controls.Add(this.DataGridViewDM);
			this.Controls.Add(this.GroupBox1);
			this.Controls.Add(this.ToolStrip);
			this.Font = new System.Drawing.Font("Arial", 10f);
			this.Margin = new System.Windows.Forms.Padding(3, 4, 3, 4);
			this.Name = "frmDMKhoiDaoTao";
			this.Text = "Danh mục khối đào tạo";
			((System.ComponentModel.ISupportInitialize)this.DataGridViewDM).EndInit();
			this.ToolStrip.ResumeLayout(false);
			this.ToolStrip.PerformLayout();
			((System.ComponentModel.ISupportInitialize)this.ErrorProvider1).EndInit();
			this.GroupBox1.ResumeLayout(false);
			this.GroupBox1.PerformLayout();
			this.ResumeLayout(false);
			this.PerformLayout();

		}
	}
}
