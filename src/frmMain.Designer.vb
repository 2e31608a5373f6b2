<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.settingMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_7 = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ขอมลผใชงานToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.settingMenu_6 = New System.Windows.Forms.ToolStripMenuItem
        Me.importMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ขอมลสาขาวชาToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.studentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.studentAutoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.เพมรายบคคลToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.humanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_1_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_1_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_2_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.paymentMenu_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.reportingMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.reportingMenu_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.reportingMenu_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.reportingMenu_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.การยกเลกใบเสรจรบเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.แยกตามรายชอผรบเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ใบเสรจรบเงนToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.คนหาใบเสรจToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.exitMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.txtBookNo = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.txtRefNo = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel
        Me.txtAuthor = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.tslblSemester = New System.Windows.Forms.ToolStripLabel
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip.SuspendLayout()
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.settingMenu, Me.importMenu, Me.paymentMenu, Me.reportingMenu, Me.ใบเสรจรบเงนToolStripMenuItem, Me.AboutToolStripMenuItem1, Me.exitMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(908, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'settingMenu
        '
        Me.settingMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.settingMenu_1, Me.settingMenu_2, Me.settingMenu_3, Me.settingMenu_4, Me.settingMenu_7, Me.settingMenu_5, Me.ขอมลผใชงานToolStripMenuItem, Me.settingMenu_6})
        Me.settingMenu.Name = "settingMenu"
        Me.settingMenu.Size = New System.Drawing.Size(66, 20)
        Me.settingMenu.Text = "ตั้งค่าระบบ"
        '
        'settingMenu_1
        '
        Me.settingMenu_1.Name = "settingMenu_1"
        Me.settingMenu_1.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_1.Text = "ภาคเรียน/ปีการศึกษาปัจจุบัน"
        '
        'settingMenu_2
        '
        Me.settingMenu_2.Name = "settingMenu_2"
        Me.settingMenu_2.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_2.Text = "ประเภทค่าธรรมเนียม"
        '
        'settingMenu_3
        '
        Me.settingMenu_3.Name = "settingMenu_3"
        Me.settingMenu_3.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_3.Text = "รายการค่าธรรมเนียม"
        '
        'settingMenu_4
        '
        Me.settingMenu_4.Name = "settingMenu_4"
        Me.settingMenu_4.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_4.Text = "Template ค่าใช้จ่าย"
        '
        'settingMenu_7
        '
        Me.settingMenu_7.Name = "settingMenu_7"
        Me.settingMenu_7.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_7.Text = "กำหนดค่าใช้จ่ายใน Template"
        '
        'settingMenu_5
        '
        Me.settingMenu_5.Name = "settingMenu_5"
        Me.settingMenu_5.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_5.Text = "จัดอันดับรายการใน Template"
        '
        'ขอมลผใชงานToolStripMenuItem
        '
        Me.ขอมลผใชงานToolStripMenuItem.Name = "ขอมลผใชงานToolStripMenuItem"
        Me.ขอมลผใชงานToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.ขอมลผใชงานToolStripMenuItem.Text = "ข้อมูลผู้ใช้งาน"
        '
        'settingMenu_6
        '
        Me.settingMenu_6.Name = "settingMenu_6"
        Me.settingMenu_6.Size = New System.Drawing.Size(211, 22)
        Me.settingMenu_6.Text = "โครงสร้างหน่วยงาน"
        Me.settingMenu_6.Visible = False
        '
        'importMenu
        '
        Me.importMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ขอมลสาขาวชาToolStripMenuItem, Me.studentToolStripMenuItem1, Me.humanToolStripMenuItem})
        Me.importMenu.Name = "importMenu"
        Me.importMenu.Size = New System.Drawing.Size(72, 20)
        Me.importMenu.Text = "นำเข้าข้อมูล"
        '
        'ขอมลสาขาวชาToolStripMenuItem
        '
        Me.ขอมลสาขาวชาToolStripMenuItem.Name = "ขอมลสาขาวชาToolStripMenuItem"
        Me.ขอมลสาขาวชาToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.ขอมลสาขาวชาToolStripMenuItem.Text = "ข้อมูลสาขาวิชา"
        '
        'studentToolStripMenuItem1
        '
        Me.studentToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.studentAutoToolStripMenuItem, Me.เพมรายบคคลToolStripMenuItem})
        Me.studentToolStripMenuItem1.Name = "studentToolStripMenuItem1"
        Me.studentToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.studentToolStripMenuItem1.Text = "ข้อมูลนักศึกษา"
        '
        'studentAutoToolStripMenuItem
        '
        Me.studentAutoToolStripMenuItem.Name = "studentAutoToolStripMenuItem"
        Me.studentAutoToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.studentAutoToolStripMenuItem.Text = "นำเข้าอัตโนมัติ"
        '
        'เพมรายบคคลToolStripMenuItem
        '
        Me.เพมรายบคคลToolStripMenuItem.Name = "เพมรายบคคลToolStripMenuItem"
        Me.เพมรายบคคลToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.เพมรายบคคลToolStripMenuItem.Text = "จัดการข้อมูลรายบุคคล"
        '
        'humanToolStripMenuItem
        '
        Me.humanToolStripMenuItem.Name = "humanToolStripMenuItem"
        Me.humanToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.humanToolStripMenuItem.Text = "ข้อมูลบุคลากร"
        '
        'paymentMenu
        '
        Me.paymentMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.paymentMenu_1, Me.paymentMenu_2, Me.paymentMenu_3, Me.paymentMenu_4})
        Me.paymentMenu.Name = "paymentMenu"
        Me.paymentMenu.Size = New System.Drawing.Size(67, 20)
        Me.paymentMenu.Text = "รับชำระเงิน"
        '
        'paymentMenu_1
        '
        Me.paymentMenu_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.paymentMenu_1_1, Me.paymentMenu_1_2})
        Me.paymentMenu_1.Name = "paymentMenu_1"
        Me.paymentMenu_1.Size = New System.Drawing.Size(178, 22)
        Me.paymentMenu_1.Text = "นักศึกษา"
        '
        'paymentMenu_1_1
        '
        Me.paymentMenu_1_1.Name = "paymentMenu_1_1"
        Me.paymentMenu_1_1.Size = New System.Drawing.Size(162, 22)
        Me.paymentMenu_1_1.Text = "ค่าลงทะเบียน"
        '
        'paymentMenu_1_2
        '
        Me.paymentMenu_1_2.Name = "paymentMenu_1_2"
        Me.paymentMenu_1_2.Size = New System.Drawing.Size(162, 22)
        Me.paymentMenu_1_2.Text = "ค่าเพิ่ม/ถอนรายวิชา"
        Me.paymentMenu_1_2.Visible = False
        '
        'paymentMenu_2
        '
        Me.paymentMenu_2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.paymentMenu_2_1})
        Me.paymentMenu_2.Name = "paymentMenu_2"
        Me.paymentMenu_2.Size = New System.Drawing.Size(178, 22)
        Me.paymentMenu_2.Text = "บุคลากร"
        Me.paymentMenu_2.Visible = False
        '
        'paymentMenu_2_1
        '
        Me.paymentMenu_2_1.Name = "paymentMenu_2_1"
        Me.paymentMenu_2_1.Size = New System.Drawing.Size(160, 22)
        Me.paymentMenu_2_1.Text = "คืนเงินยืมไปราชการ"
        '
        'paymentMenu_3
        '
        Me.paymentMenu_3.Name = "paymentMenu_3"
        Me.paymentMenu_3.Size = New System.Drawing.Size(178, 22)
        Me.paymentMenu_3.Text = "บุคคลภายนอก"
        Me.paymentMenu_3.Visible = False
        '
        'paymentMenu_4
        '
        Me.paymentMenu_4.Name = "paymentMenu_4"
        Me.paymentMenu_4.Size = New System.Drawing.Size(178, 22)
        Me.paymentMenu_4.Text = "รายการอื่น(Template)"
        '
        'reportingMenu
        '
        Me.reportingMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem, Me.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem, Me.reportingMenu_1, Me.reportingMenu_2, Me.reportingMenu_3, Me.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem, Me.การยกเลกใบเสรจรบเงนToolStripMenuItem, Me.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem, Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem, Me.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem, Me.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem, Me.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem})
        Me.reportingMenu.Name = "reportingMenu"
        Me.reportingMenu.Size = New System.Drawing.Size(52, 20)
        Me.reportingMenu.Text = "รายงาน"
        '
        'รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem
        '
        Me.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem.Name = "รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem"
        Me.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem.Text = "1-สรุปการรับชำระเงิน แยกตามเล่มที่/เลขที่ใบเสร็จ/รายการรายได้"
        '
        'สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem
        '
        Me.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem.Name = "สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem"
        Me.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem.Text = "2-สรุปการรับชำระเงิน เฉพาะค่าลงทะเบียน แยกตามสาขาวิชา"
        '
        'reportingMenu_1
        '
        Me.reportingMenu_1.Name = "reportingMenu_1"
        Me.reportingMenu_1.Size = New System.Drawing.Size(356, 22)
        Me.reportingMenu_1.Text = "3-สรุปการรับชำระเงิน แยกตามค่าใช้จ่าย"
        '
        'reportingMenu_2
        '
        Me.reportingMenu_2.Name = "reportingMenu_2"
        Me.reportingMenu_2.Size = New System.Drawing.Size(356, 22)
        Me.reportingMenu_2.Text = "4-สรุปการรับชำระเงิน แยกตามประเภทค่าใช้จ่าย"
        '
        'reportingMenu_3
        '
        Me.reportingMenu_3.Name = "reportingMenu_3"
        Me.reportingMenu_3.Size = New System.Drawing.Size(356, 22)
        Me.reportingMenu_3.Text = "5-สรุปการรับชำระเงิน แยกตาม Template"
        '
        'ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem
        '
        Me.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem.Name = "ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem"
        Me.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem.Text = "6-ใบเสร็จรับเงินทั้งหมดแยกตามวันที่"
        '
        'การยกเลกใบเสรจรบเงนToolStripMenuItem
        '
        Me.การยกเลกใบเสรจรบเงนToolStripMenuItem.Name = "การยกเลกใบเสรจรบเงนToolStripMenuItem"
        Me.การยกเลกใบเสรจรบเงนToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.การยกเลกใบเสรจรบเงนToolStripMenuItem.Text = "7-ใบเสร็จรับเงินสถานะยกเลิก แยกตามวันที่ยกเลิกใบเสร็จ"
        '
        'ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem
        '
        Me.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem.Name = "ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem"
        Me.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem.Text = "8-ใบเสร็จรับเงินสถานะยกเลิก แยกตามวันที่รับชำระเงิน"
        '
        'สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem
        '
        Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.แยกตามรายชอผรบเงนToolStripMenuItem, Me.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem})
        Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem.Name = "สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem"
        Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem.Text = "9-สรุปการรับชำระเงิน แยกตามรายชื่อผู้รับเงิน"
        '
        'แยกตามรายชอผรบเงนToolStripMenuItem
        '
        Me.แยกตามรายชอผรบเงนToolStripMenuItem.Name = "แยกตามรายชอผรบเงนToolStripMenuItem"
        Me.แยกตามรายชอผรบเงนToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.แยกตามรายชอผรบเงนToolStripMenuItem.Text = "9.1 แยกตามรายชื่อผู้รับเงิน"
        '
        'แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem
        '
        Me.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem.Name = "แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem"
        Me.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem.Size = New System.Drawing.Size(280, 22)
        Me.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem.Text = "9.2 แยกตามรายชื่อผู้รับเงิน/ใบเสร็จ/จำนวนเงิน"
        '
        'รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem
        '
        Me.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem.Name = "รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem"
        Me.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem.Text = "10-สรุปการรับชำระเงินของนักศึกษา แยกตามรายการรายรับ"
        '
        'รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem
        '
        Me.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem.Name = "รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem"
        Me.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem.Text = "11-รายได้จากนักศึกษา จำแนกตามประเภทรายได้"
        '
        'สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem
        '
        Me.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem.Name = "สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem"
        Me.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem.Size = New System.Drawing.Size(356, 22)
        Me.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem.Text = "12-สรุปการรับชำระเงิน แยกตามประเภทค่าใช้จ่าย-บัญชีย่อย"
        '
        'ใบเสรจรบเงนToolStripMenuItem
        '
        Me.ใบเสรจรบเงนToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.คนหาใบเสรจToolStripMenuItem})
        Me.ใบเสรจรบเงนToolStripMenuItem.Name = "ใบเสรจรบเงนToolStripMenuItem"
        Me.ใบเสรจรบเงนToolStripMenuItem.Size = New System.Drawing.Size(78, 20)
        Me.ใบเสรจรบเงนToolStripMenuItem.Text = "ใบเสร็จรับเงิน"
        '
        'คนหาใบเสรจToolStripMenuItem
        '
        Me.คนหาใบเสรจToolStripMenuItem.Name = "คนหาใบเสรจToolStripMenuItem"
        Me.คนหาใบเสรจToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.คนหาใบเสรจToolStripMenuItem.Text = "ค้นหาใบเสร็จ"
        '
        'AboutToolStripMenuItem1
        '
        Me.AboutToolStripMenuItem1.Name = "AboutToolStripMenuItem1"
        Me.AboutToolStripMenuItem1.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem1.Text = "About"
        '
        'exitMenu
        '
        Me.exitMenu.Name = "exitMenu"
        Me.exitMenu.Size = New System.Drawing.Size(96, 20)
        Me.exitMenu.Text = "ออกจากโปรแกรม"
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.txtBookNo, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.txtRefNo, Me.ToolStripSeparator4, Me.ToolStripLabel3, Me.txtAuthor, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripSeparator5, Me.tslblSemester})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 24)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(908, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripLabel1.Text = "ใบเสร็จเล่มที่ถัดไป"
        '
        'txtBookNo
        '
        Me.txtBookNo.Name = "txtBookNo"
        Me.txtBookNo.Size = New System.Drawing.Size(100, 25)
        Me.txtBookNo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(86, 22)
        Me.ToolStripLabel2.Text = "ใบเสร็จเลขที่ถัดไป"
        '
        'txtRefNo
        '
        Me.txtRefNo.Name = "txtRefNo"
        Me.txtRefNo.Size = New System.Drawing.Size(100, 25)
        Me.txtRefNo.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(81, 22)
        Me.ToolStripLabel3.Text = "ชื่อผู้บันทึกข้อมูล"
        '
        'txtAuthor
        '
        Me.txtAuthor.Enabled = False
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(200, 25)
        Me.txtAuthor.Text = "ไม่ระบุ"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.save_icon
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "บันทึก"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.change_password
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "เปลี่ยนรหัสผ่าน"
        Me.ToolStripButton2.ToolTipText = "เปลี่ยนรหัสผ่าน (Admin only)"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'tslblSemester
        '
        Me.tslblSemester.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Underline)
        Me.tslblSemester.Name = "tslblSemester"
        Me.tslblSemester.Size = New System.Drawing.Size(71, 22)
        Me.tslblSemester.Text = "tslblSemester"
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 464)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(908, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(171, 17)
        Me.ToolStripStatusLabel1.Text = "การเชื่อมต่อเครื่องคอมพิวเตอร์แม่ข่าย"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.Green
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel2.Text = "ปกติ"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(32, 19)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(908, 486)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMain"
        Me.Text = "ระบบออกใบเสร็จรับเงิน มหาวิทยาลัยตัวอย่าง : ZalviVo (RIS)"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents importMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportingMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtBookNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtRefNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents exitMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_1_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_1_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents paymentMenu_2_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportingMenu_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ใบเสรจรบเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents คนหาใบเสรจToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtAuthor As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents reportingMenu_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents reportingMenu_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents การยกเลกใบเสรจรบเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents studentToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents เพมรายบคคลToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents สรปการรบชำระเงนแยกตามรายชอผรบเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents humanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ขอมลผใชงานToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents settingMenu_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents studentAutoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents แยกตามรายชอผรบเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tslblSemester As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ขอมลสาขาวชาToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
