''' <summary>
''' Main MDI window of the receipt program: most handlers open another form as its child, while
''' three toolbar boxes hold the receipt book number, the receipt number and the recorder name that
''' payment entry needs. On load it fills the recorder box from config. It then appends a campus
''' name chosen by config.campus_id to the title and hides some menus for role 1. The toolbar save
''' button copies the boxes into config, and every menu click copies config.Author back into the
''' recorder box. The two payment menus read the boxes directly and refuse to open unless all three
''' are filled and the receipt number is numeric. When common.CheckDuplicateBooknoRefno returns True
''' for the pair, they ask for confirmation before opening.
''' </summary>
Public Class frmMain


    Private m_ChildFormNumber As Integer

    Private Sub settingMenu_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_1.Click
        ' Child forms are shown through their default instances, so choosing a menu item again
        ' while its form is open shows the same window rather than a second copy.
        frmSemester.MdiParent = Me
        frmSemester.Show()
    End Sub


    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts the recorder box from config.Author, the same value the toolbar save button
        ' writes and the menu click handler restores.
        Me.txtAuthor.Text = config.Author
        ' Mono sizes tool strip text boxes to their text (an empty box gets no width), so each keeps
        ' its designed width as a minimum.
        Me.txtBookNo.Control.MinimumSize = New Size(100, 0)
        Me.txtRefNo.Control.MinimumSize = New Size(100, 0)
        Me.txtAuthor.Control.MinimumSize = New Size(200, 0)

        ' Only ids 1 to 5 add a campus name after a space; any other id leaves the designed title
        ' unchanged. For example, campus_id 3 appends the third name.
        Select Case config.campus_id
            Case 1
                Me.Text = Me.Text & " ศูนย์กลางนครราชสีมา"
            Case 2
                Me.Text = Me.Text & " วิทยาเขตสุรินทร์"
            Case 3
                Me.Text = Me.Text & " วิทยาเขตขอนแก่น"
            Case 4
                Me.Text = Me.Text & " วิทยาเขตกาฬสินธุ์"
            Case 5
                Me.Text = Me.Text & " วิทยาเขตสกลนคร"
        End Select

        ' Runs after the campus suffix, so for role 1 the title reads designed text, then the
        ' campus name, then " : User only". The settings menu and the two import items (student
        ' and staff) are hidden.
        If config.ROLE_ID = 1 Then
            settingMenu.Visible = False
            studentAutoToolStripMenuItem.Visible = False
            humanToolStripMenuItem.Visible = False
            Me.Text = Me.Text & " : User only"
        End If
    End Sub


    Private Sub btnSaveBookNoRefNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        config.BookNO = txtBookNo.Text
        config.RefNo = CInt(txtBookNo.Text)
        config.Author = txtAuthor.Text.Trim
    End Sub


    ''' <summary>
    ''' All three boxes must be filled, and txtRefNo must hold a number (not text such as "12a"),
    ''' before CInt runs. The check reads the toolbar boxes directly, so it uses whatever is typed
    ''' even if the save button was never pressed.
    ''' </summary>
    Private Sub paymentMenu_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paymentMenu_4.Click
        If txtBookNo.Text.Length = 0 Or Not IsNumeric(txtRefNo.Text) Or txtAuthor.Text.Length = 0 Then
            MessageBox.Show("กรุณากรอกเลขที่/เล่มที่ใบเสร็จ/ผู้บันทึกข้อมูล", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            txtBookNo.Focus()
        Else
            ' CInt runs only after the gate above has accepted txtRefNo. When the check returns
            ' True, the user must confirm, and the dialog defaults to No (Button2). Pressing Enter
            ' therefore shows the reminder instead of opening the payment form.
            If common.CheckDuplicateBooknoRefno(txtBookNo.Text, CInt(txtRefNo.Text)) = True Then
                If MessageBox.Show("เลขที่ใบเสร็จและเล่มที่ใบเสร็จซ้ำ ต้องการดำเนินการต่อหรือไม่", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    frmPaymentTemplate.MdiParent = Me
                    frmPaymentTemplate.Show()
                Else
                    MessageBox.Show("กรุณาตรวจสอบเลขที่ใบเสร็จและเล่มที่ใบเสร็จอีกครั้ง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            Else
                ' With no duplicate reported, the payment template form opens without any prompt.
                frmPaymentTemplate.MdiParent = Me
                frmPaymentTemplate.Show()
            End If
        End If
    End Sub

    Private Sub exitMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles exitMenu.Click
        ' Closing the MDI parent also closes each open child form first, and a child can cancel
        ' its own closing, which keeps this window open.
        Me.Close()
    End Sub

    Private Sub settingMenu_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_2.Click
        frmCategory.MdiParent = Me
        frmCategory.Show()
    End Sub

    Private Sub settingMenu_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_3.Click
        frmItem.MdiParent = Me
        frmItem.Show()
    End Sub

    Private Sub settingMenu_4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_4.Click
        frmTemplate.MdiParent = Me
        frmTemplate.Show()
    End Sub

    Private Sub settingMenu_5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_5.Click
        frmItemTemplateOrder.MdiParent = Me
        frmItemTemplateOrder.Show()
    End Sub

    Private Sub settingMenu_7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles settingMenu_7.Click
        frmItemTemplate.MdiParent = Me
        frmItemTemplate.Show()
    End Sub

    Private Sub paymentMenu_1_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles paymentMenu_1_1.Click
        ' Same gate and duplicate prompt as the payment template menu, but the accepted path opens
        ' the registration form. The two copies are separate, so a change to one gate is not
        ' picked up by the other.
        If txtBookNo.Text.Length = 0 Or Not IsNumeric(txtRefNo.Text) Or txtAuthor.Text.Length = 0 Then
            MessageBox.Show("กรุณากรอกเลขที่/เล่มที่ใบเสร็จ/ผู้บันทึกข้อมูล", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            txtBookNo.Focus()
        Else
            If common.CheckDuplicateBooknoRefno(txtBookNo.Text, CInt(txtRefNo.Text)) = True Then
                If MessageBox.Show("เลขที่ใบเสร็จและเล่มที่ใบเสร็จซ้ำ ต้องการดำเนินการต่อหรือไม่", "Information", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    frmRegistration.MdiParent = Me
                    frmRegistration.Show()
                Else
                    MessageBox.Show("กรุณาตรวจสอบเลขที่ใบเสร็จและเล่มที่ใบเสร็จอีกครั้ง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            Else
                frmRegistration.MdiParent = Me
                frmRegistration.Show()
            End If
        End If
    End Sub

    Private Sub คนหาใบเสรจToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles คนหาใบเสรจToolStripMenuItem.Click
        frmInvoiceSearch.MdiParent = Me
        frmInvoiceSearch.Show()
    End Sub

    Private Sub reportingMenu_1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reportingMenu_1.Click
        frmByItem_rpt.MdiParent = Me
        frmByItem_rpt.Show()
    End Sub

    Private Sub reportingMenu_2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reportingMenu_2.Click
        frmByCategory_rpt.MdiParent = Me
        frmByCategory_rpt.Show()
    End Sub

    Private Sub reportingMenu_3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles reportingMenu_3.Click
        frmByTemplate_rpt.MdiParent = Me
        frmByTemplate_rpt.Show()
    End Sub

    ''' <summary>
    ''' Wired to humanToolStripMenuItem, one of the items hidden for role 1 on load; the Handles
    ''' clause, not the method name, links it.
    ''' </summary>
    Private Sub ขอมลบคลากรToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles humanToolStripMenuItem.Click
        frmLoadEmployee.MdiParent = Me
        frmLoadEmployee.Show()
    End Sub

    Private Sub MenuStrip_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles MenuStrip.ItemClicked

        ' Any click on a top-level menu item puts config.Author back into the box. A recorder name
        ' that was typed but not saved with the toolbar button is therefore replaced by the last
        ' saved one.
        txtAuthor.Text = config.Author

    End Sub

    Private Sub AboutToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem1.Click
        frmSplashScreen.MdiParent = Me
        frmSplashScreen.Show()
        ' WindowState is set after Show so the about form appears at its normal size inside the
        ' main window, whatever state it was left in before.
        frmSplashScreen.WindowState = FormWindowState.Normal

    End Sub

    ''' <summary>
    ''' The book number is stored as text and the receipt number as an integer, so "007" stays "007"
    ''' as a book number but becomes 7 as a receipt number. An empty or non-numeric txtRefNo gets
    ''' the payment gate's message and nothing is saved.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        If Not IsNumeric(txtRefNo.Text) Then
            MessageBox.Show("กรุณากรอกเลขที่/เล่มที่ใบเสร็จ/ผู้บันทึกข้อมูล", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If
        ' Only the receipt number is checked here, so an empty book number or recorder is still
        ' stored. The payment gates read the boxes, not these config values.
        config.BookNO = txtBookNo.Text
        ' The receipt number is stored as an integer. Leading zeros are therefore lost, as the
        ' summary shows, and the box keeps the text exactly as typed.
        config.RefNo = CInt(txtRefNo.Text)
        ' Only the recorder name is trimmed, so "  abc " is saved as "abc" and comes back trimmed
        ' on the next menu click; spaces around the book number are kept.
        config.Author = txtAuthor.Text.Trim
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Only the user named admin opens the password form; for anyone else the button does
        ' nothing and shows no message.
        If config.Username = "admin" Then
            frmChangePassword.MdiParent = Me
            frmChangePassword.Show()
        End If
    End Sub

    Private Sub การยกเลกใบเสรจรบเงนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles การยกเลกใบเสรจรบเงนToolStripMenuItem.Click
        frmInvoiceCancel_rpt.MdiParent = Me
        frmInvoiceCancel_rpt.Show()
    End Sub

    Private Sub ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem.Click
        frmInvoicePerDay_rpt.MdiParent = Me
        frmInvoicePerDay_rpt.Show()
    End Sub

    ''' <summary>
    ''' Wired to studentAutoToolStripMenuItem, the other import item hidden for role 1 on load.
    ''' </summary>
    Private Sub นำเขาอตโนมตToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles studentAutoToolStripMenuItem.Click
        frmLoadStudent.MdiParent = Me
        frmLoadStudent.Show()
    End Sub

    Private Sub เพมรายบคคลToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles เพมรายบคคลToolStripMenuItem.Click
        ' Single-student entry sits beside the automatic import but stays visible for every role,
        ' since load hides only the import item.
        frmInsertStudent.MdiParent = Me
        frmInsertStudent.Show()
    End Sub

    Private Sub รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem.Click
        frmInvoiceBy_BookNo_RefNo_Item_rpt.MdiParent = Me
        frmInvoiceBy_BookNo_RefNo_Item_rpt.Show()
    End Sub



    Private Sub สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem.Click
        frmSummary_Invoice_for_Registration_rpt.MdiParent = Me
        frmSummary_Invoice_for_Registration_rpt.Show()
    End Sub

    Private Sub ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem.Click
        frmInvoiceCancelbyReceive_rpt.MdiParent = Me
        frmInvoiceCancelbyReceive_rpt.Show()
    End Sub

    Private Sub ขอมลผใชงานToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ขอมลผใชงานToolStripMenuItem.Click
        frmUseraccountUniv.MdiParent = Me
        frmUseraccountUniv.Show()
    End Sub

    Private Sub รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem.Click
        frmByItemStudent_rpt.MdiParent = Me
        frmByItemStudent_rpt.Show()
    End Sub

    Private Sub รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem.Click
        frmByCategoryStudent_rpt.MdiParent = Me
        frmByCategoryStudent_rpt.Show()
    End Sub

    Private Sub แยกตามรายชอผรบเงนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles แยกตามรายชอผรบเงนToolStripMenuItem.Click
        frmByAuthor_rpt.MdiParent = Me
        frmByAuthor_rpt.Show()
    End Sub

    Private Sub แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem.Click
        frmByAuthor_Invoice_rpt.MdiParent = Me
        frmByAuthor_Invoice_rpt.Show()
    End Sub

    Private Sub สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem.Click
        frmByCategoryItem_rpt.MdiParent = Me
        frmByCategoryItem_rpt.Show()
    End Sub


    Private Sub tslblSemester_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tslblSemester.Click
        ' The semester label on the status strip opens frmSemesterTemp, a different form from
        ' frmSemester, which the first settings item opens.
        frmSemesterTemp.MdiParent = Me
        frmSemesterTemp.Show()
    End Sub

    Private Sub ขอมลสาขาวชาToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ขอมลสาขาวชาToolStripMenuItem.Click
        frmOrganize.MdiParent = Me
        frmOrganize.Show()
    End Sub
End Class
