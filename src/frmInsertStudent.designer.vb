<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInsertStudent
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.cbSection = New System.Windows.Forms.ComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.cbLevel = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cbOrganize = New System.Windows.Forms.ComboBox
        Me.txtLNAME = New System.Windows.Forms.TextBox
        Me.cbTitle = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtStudentNo = New System.Windows.Forms.TextBox
        Me.txtFNAME = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cbSectionEdit = New System.Windows.Forms.ComboBox
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.cbLevelEdit = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbOrganizeEdit = New System.Windows.Forms.ComboBox
        Me.txtLNAMEEdit = New System.Windows.Forms.TextBox
        Me.cbTitleEdit = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtStudentNoEdit = New System.Windows.Forms.TextBox
        Me.txtFNAMEEdit = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.dgStudent = New System.Windows.Forms.DataGridView
        Me.btnSearch = New System.Windows.Forms.Button
        Me.txtKeyword = New System.Windows.Forms.TextBox
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.dgStudent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.cbSection)
        Me.GroupBox2.Controls.Add(Me.btnSave)
        Me.GroupBox2.Controls.Add(Me.cbLevel)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cbOrganize)
        Me.GroupBox2.Controls.Add(Me.txtLNAME)
        Me.GroupBox2.Controls.Add(Me.cbTitle)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtStudentNo)
        Me.GroupBox2.Controls.Add(Me.txtFNAME)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(679, 168)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "เพิ่มข้อมูลนักศึกษา"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(460, 112)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(55, 13)
        Me.Label14.TabIndex = 22
        Me.Label14.Text = "เวลาเรียน"
        '
        'cbSection
        '
        Me.cbSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSection.FormattingEnabled = True
        Me.cbSection.Location = New System.Drawing.Point(521, 109)
        Me.cbSection.Name = "cbSection"
        Me.cbSection.Size = New System.Drawing.Size(142, 21)
        Me.cbSection.TabIndex = 21
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(98, 136)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "บันทึก"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'cbLevel
        '
        Me.cbLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLevel.FormattingEnabled = True
        Me.cbLevel.Location = New System.Drawing.Point(98, 109)
        Me.cbLevel.Name = "cbLevel"
        Me.cbLevel.Size = New System.Drawing.Size(258, 21)
        Me.cbLevel.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "ระดับการศึกษา"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 59)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "คำนำหน้า"
        '
        'cbOrganize
        '
        Me.cbOrganize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrganize.FormattingEnabled = True
        Me.cbOrganize.Location = New System.Drawing.Point(98, 82)
        Me.cbOrganize.Name = "cbOrganize"
        Me.cbOrganize.Size = New System.Drawing.Size(258, 21)
        Me.cbOrganize.TabIndex = 17
        '
        'txtLNAME
        '
        Me.txtLNAME.Location = New System.Drawing.Point(521, 56)
        Me.txtLNAME.MaxLength = 50
        Me.txtLNAME.Name = "txtLNAME"
        Me.txtLNAME.Size = New System.Drawing.Size(142, 20)
        Me.txtLNAME.TabIndex = 7
        '
        'cbTitle
        '
        Me.cbTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitle.FormattingEnabled = True
        Me.cbTitle.Location = New System.Drawing.Point(98, 54)
        Me.cbTitle.Name = "cbTitle"
        Me.cbTitle.Size = New System.Drawing.Size(142, 21)
        Me.cbTitle.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(469, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "นามสกุล"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(53, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "หน่วยงาน"
        '
        'txtStudentNo
        '
        Me.txtStudentNo.Location = New System.Drawing.Point(98, 28)
        Me.txtStudentNo.MaxLength = 20
        Me.txtStudentNo.Name = "txtStudentNo"
        Me.txtStudentNo.Size = New System.Drawing.Size(142, 20)
        Me.txtStudentNo.TabIndex = 8
        '
        'txtFNAME
        '
        Me.txtFNAME.Location = New System.Drawing.Point(293, 56)
        Me.txtFNAME.MaxLength = 50
        Me.txtFNAME.Name = "txtFNAME"
        Me.txtFNAME.Size = New System.Drawing.Size(142, 20)
        Me.txtFNAME.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(69, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "รหัสนักศึกษา"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(267, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "ชื่อ"
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(315, 557)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "ปิดหน้าต่าง"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.cbSectionEdit)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.btnEdit)
        Me.GroupBox1.Controls.Add(Me.cbLevelEdit)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.cbOrganizeEdit)
        Me.GroupBox1.Controls.Add(Me.txtLNAMEEdit)
        Me.GroupBox1.Controls.Add(Me.cbTitleEdit)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtStudentNoEdit)
        Me.GroupBox1.Controls.Add(Me.txtFNAMEEdit)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 383)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(679, 168)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "แก้ไขข้อมูลนักศึกษา"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(460, 112)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 13)
        Me.Label15.TabIndex = 24
        Me.Label15.Text = "เวลาเรียน"
        '
        'cbSectionEdit
        '
        Me.cbSectionEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSectionEdit.FormattingEnabled = True
        Me.cbSectionEdit.Location = New System.Drawing.Point(521, 109)
        Me.cbSectionEdit.Name = "cbSectionEdit"
        Me.cbSectionEdit.Size = New System.Drawing.Size(142, 21)
        Me.cbSectionEdit.TabIndex = 23
        '
        'btnDelete
        '
        Me.btnDelete.Location = New System.Drawing.Point(179, 136)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 21
        Me.btnDelete.Text = "ลบ"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(98, 136)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 9
        Me.btnEdit.Text = "แก้ไข"
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'cbLevelEdit
        '
        Me.cbLevelEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLevelEdit.FormattingEnabled = True
        Me.cbLevelEdit.Location = New System.Drawing.Point(98, 109)
        Me.cbLevelEdit.Name = "cbLevelEdit"
        Me.cbLevelEdit.Size = New System.Drawing.Size(258, 21)
        Me.cbLevelEdit.TabIndex = 20
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 112)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "ระดับการศึกษา"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(52, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "คำนำหน้า"
        '
        'cbOrganizeEdit
        '
        Me.cbOrganizeEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbOrganizeEdit.FormattingEnabled = True
        Me.cbOrganizeEdit.Location = New System.Drawing.Point(98, 82)
        Me.cbOrganizeEdit.Name = "cbOrganizeEdit"
        Me.cbOrganizeEdit.Size = New System.Drawing.Size(258, 21)
        Me.cbOrganizeEdit.TabIndex = 17
        '
        'txtLNAMEEdit
        '
        Me.txtLNAMEEdit.Location = New System.Drawing.Point(521, 56)
        Me.txtLNAMEEdit.MaxLength = 50
        Me.txtLNAMEEdit.Name = "txtLNAMEEdit"
        Me.txtLNAMEEdit.Size = New System.Drawing.Size(142, 20)
        Me.txtLNAMEEdit.TabIndex = 7
        '
        'cbTitleEdit
        '
        Me.cbTitleEdit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTitleEdit.FormattingEnabled = True
        Me.cbTitleEdit.Location = New System.Drawing.Point(98, 54)
        Me.cbTitleEdit.Name = "cbTitleEdit"
        Me.cbTitleEdit.Size = New System.Drawing.Size(142, 21)
        Me.cbTitleEdit.TabIndex = 5
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(469, 59)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 13)
        Me.Label9.TabIndex = 12
        Me.Label9.Text = "นามสกุล"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "หน่วยงาน"
        '
        'txtStudentNoEdit
        '
        Me.txtStudentNoEdit.Location = New System.Drawing.Point(98, 28)
        Me.txtStudentNoEdit.MaxLength = 20
        Me.txtStudentNoEdit.Name = "txtStudentNoEdit"
        Me.txtStudentNoEdit.Size = New System.Drawing.Size(142, 20)
        Me.txtStudentNoEdit.TabIndex = 8
        '
        'txtFNAMEEdit
        '
        Me.txtFNAMEEdit.Location = New System.Drawing.Point(293, 56)
        Me.txtFNAMEEdit.MaxLength = 50
        Me.txtFNAMEEdit.Name = "txtFNAMEEdit"
        Me.txtFNAMEEdit.Size = New System.Drawing.Size(142, 20)
        Me.txtFNAMEEdit.TabIndex = 6
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "รหัสนักศึกษา"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(267, 59)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(20, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "ชื่อ"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.dgStudent)
        Me.GroupBox3.Controls.Add(Me.btnSearch)
        Me.GroupBox3.Controls.Add(Me.txtKeyword)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 187)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(678, 190)
        Me.GroupBox3.TabIndex = 10
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "ข้อมูลนักศึกษา"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(19, 22)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(177, 13)
        Me.Label13.TabIndex = 3
        Me.Label13.Text = "ค้นหาตามชื่อ/นามสกุล/รหัสนักศึกษา"
        '
        'dgStudent
        '
        Me.dgStudent.AllowUserToAddRows = False
        Me.dgStudent.AllowUserToDeleteRows = False
        Me.dgStudent.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgStudent.Location = New System.Drawing.Point(6, 45)
        Me.dgStudent.Name = "dgStudent"
        Me.dgStudent.ReadOnly = True
        Me.dgStudent.Size = New System.Drawing.Size(666, 139)
        Me.dgStudent.TabIndex = 2
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(488, 19)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 1
        Me.btnSearch.Text = "ค้นหา"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(202, 19)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(279, 20)
        Me.txtKeyword.TabIndex = 0
        '
        'frmInsertStudent
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(703, 592)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmInsertStudent"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "จัดการข้อมูลนักศึกษารายบุคคล"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.dgStudent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cbOrganize As System.Windows.Forms.ComboBox
    Friend WithEvents txtLNAME As System.Windows.Forms.TextBox
    Friend WithEvents cbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtStudentNo As System.Windows.Forms.TextBox
    Friend WithEvents txtFNAME As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents cbLevel As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents cbLevelEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbOrganizeEdit As System.Windows.Forms.ComboBox
    Friend WithEvents txtLNAMEEdit As System.Windows.Forms.TextBox
    Friend WithEvents cbTitleEdit As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtStudentNoEdit As System.Windows.Forms.TextBox
    Friend WithEvents txtFNAMEEdit As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents dgStudent As System.Windows.Forms.DataGridView
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbSection As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cbSectionEdit As System.Windows.Forms.ComboBox
End Class
