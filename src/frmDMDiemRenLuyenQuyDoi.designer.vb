Namespace GarviLin.Catalogue
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDMDiemRenLuyenQuyDoi
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDMDiemRenLuyenQuyDoi))
        Me.DataGridViewDM = New System.Windows.Forms.DataGridView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelOther2 = New System.Windows.Forms.Label()
        Me.txtOther2 = New System.Windows.Forms.TextBox()
        Me.LabelOther = New System.Windows.Forms.Label()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.LabelOther1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtOther1 = New System.Windows.Forms.TextBox()
        Me.LabelTen = New System.Windows.Forms.Label()
        Me.LabelMa = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtMa = New System.Windows.Forms.TextBox()
        Me.txtTen = New System.Windows.Forms.TextBox()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdSave = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        Me.ID_xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Xep_loai = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Tu_Diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Den_diem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_cong10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Diem_cong4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridViewDM
        '
        Me.DataGridViewDM.AllowUserToAddRows = False
        Me.DataGridViewDM.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridViewDM, "DataGridViewDM")
        Me.DataGridViewDM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridViewDM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID_xep_loai, Me.Xep_loai, Me.Tu_Diem, Me.Den_diem, Me.Diem_cong10, Me.Diem_cong4})
        Me.DataGridViewDM.Name = "DataGridViewDM"
        Me.DataGridViewDM.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.LabelOther2)
        Me.GroupBox1.Controls.Add(Me.txtOther2)
        Me.GroupBox1.Controls.Add(Me.LabelOther)
        Me.GroupBox1.Controls.Add(Me.txtOther)
        Me.GroupBox1.Controls.Add(Me.LabelOther1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtOther1)
        Me.GroupBox1.Controls.Add(Me.LabelTen)
        Me.GroupBox1.Controls.Add(Me.LabelMa)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.txtMa)
        Me.GroupBox1.Controls.Add(Me.txtTen)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'CheckBox2
        '
        resources.ApplyResources(Me.CheckBox2, "CheckBox2")
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'LabelOther2
        '
        resources.ApplyResources(Me.LabelOther2, "LabelOther2")
        Me.LabelOther2.Name = "LabelOther2"
        '
        'txtOther2
        '
        Me.txtOther2.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtOther2, "txtOther2")
        Me.txtOther2.Name = "txtOther2"
        '
        'LabelOther
        '
        resources.ApplyResources(Me.LabelOther, "LabelOther")
        Me.LabelOther.Name = "LabelOther"
        '
        'txtOther
        '
        Me.txtOther.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtOther, "txtOther")
        Me.txtOther.Name = "txtOther"
        '
        'LabelOther1
        '
        resources.ApplyResources(Me.LabelOther1, "LabelOther1")
        Me.LabelOther1.Name = "LabelOther1"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtOther1
        '
        Me.txtOther1.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtOther1, "txtOther1")
        Me.txtOther1.Name = "txtOther1"
        '
        'LabelTen
        '
        resources.ApplyResources(Me.LabelTen, "LabelTen")
        Me.LabelTen.Name = "LabelTen"
        '
        'LabelMa
        '
        resources.ApplyResources(Me.LabelMa, "LabelMa")
        Me.LabelMa.Name = "LabelMa"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Red
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'txtMa
        '
        Me.txtMa.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtMa, "txtMa")
        Me.txtMa.Name = "txtMa"
        '
        'txtTen
        '
        Me.txtTen.BackColor = System.Drawing.SystemColors.ControlLightLight
        resources.ApplyResources(Me.txtTen, "txtTen")
        Me.txtTen.Name = "txtTen"
        '
        'ToolStrip
        '
        resources.ApplyResources(Me.ToolStrip, "ToolStrip")
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cmdAdd, Me.cmdEdit, Me.cmdDelete, Me.cmdClose, Me.cmdSave, Me.cmdCancel})
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'cmdAdd
        '
        Me.cmdAdd.Image = My.Resources.Resources.Add
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        '
        'cmdEdit
        '
        Me.cmdEdit.Image = My.Resources.Resources.Edit
        resources.ApplyResources(Me.cmdEdit, "cmdEdit")
        Me.cmdEdit.Name = "cmdEdit"
        '
        'cmdDelete
        '
        Me.cmdDelete.Image = My.Resources.Resources.Delete
        resources.ApplyResources(Me.cmdDelete, "cmdDelete")
        Me.cmdDelete.Name = "cmdDelete"
        '
        'cmdClose
        '
        Me.cmdClose.Image = My.Resources.Resources.Close
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        '
        'cmdSave
        '
        Me.cmdSave.Image = My.Resources.Resources.Save
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        '
        'cmdCancel
        '
        Me.cmdCancel.Image = My.Resources.Resources.Cancel
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'ID_xep_loai
        '
        Me.ID_xep_loai.DataPropertyName = "ID_xep_loai"
        resources.ApplyResources(Me.ID_xep_loai, "ID_xep_loai")
        Me.ID_xep_loai.Name = "ID_xep_loai"
        Me.ID_xep_loai.ReadOnly = True
        '
        'Xep_loai
        '
        Me.Xep_loai.DataPropertyName = "Xep_loai"
        resources.ApplyResources(Me.Xep_loai, "Xep_loai")
        Me.Xep_loai.Name = "Xep_loai"
        Me.Xep_loai.ReadOnly = True
        '
        'Tu_Diem
        '
        Me.Tu_Diem.DataPropertyName = "Tu_Diem"
        resources.ApplyResources(Me.Tu_Diem, "Tu_Diem")
        Me.Tu_Diem.Name = "Tu_Diem"
        Me.Tu_Diem.ReadOnly = True
        '
        'Den_diem
        '
        Me.Den_diem.DataPropertyName = "Den_diem"
        resources.ApplyResources(Me.Den_diem, "Den_diem")
        Me.Den_diem.Name = "Den_diem"
        Me.Den_diem.ReadOnly = True
        '
        'Diem_cong10
        '
        Me.Diem_cong10.DataPropertyName = "Diem_cong10"
        resources.ApplyResources(Me.Diem_cong10, "Diem_cong10")
        Me.Diem_cong10.Name = "Diem_cong10"
        Me.Diem_cong10.ReadOnly = True
        '
        'Diem_cong4
        '
        Me.Diem_cong4.DataPropertyName = "Diem_cong4"
        resources.ApplyResources(Me.Diem_cong4, "Diem_cong4")
        Me.Diem_cong4.Name = "Diem_cong4"
        Me.Diem_cong4.ReadOnly = True
        '
        'frmDMDiemRenLuyenQuyDoi
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridViewDM)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Name = "frmDMDiemRenLuyenQuyDoi"
        CType(Me.DataGridViewDM, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridViewDM As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
    Friend WithEvents LabelTen As System.Windows.Forms.Label
    Friend WithEvents LabelMa As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtMa As System.Windows.Forms.TextBox
    Friend WithEvents txtTen As System.Windows.Forms.TextBox
    Friend WithEvents LabelOther1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtOther1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelOther As System.Windows.Forms.Label
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents LabelOther2 As System.Windows.Forms.Label
    Friend WithEvents txtOther2 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ID_xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Xep_loai As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Tu_Diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Den_diem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_cong10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Diem_cong4 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
