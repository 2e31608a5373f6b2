''' <summary>The Import menu: majors, students by faculty, staff, and students one by one.</summary>
Public Class ImportTests
    Inherits TestBase

    ''' <summary>Takes this class's campus-1 majors out of the lists other forms show.</summary>
    <TearDown>
    Public Sub DropMajors()
        ' Removes the campus-1 majors that Major and OpenInsertStudent create. 7101 and 7102 are
        ' not in this list, so their tests delete them at the start instead.
        Exec("DELETE FROM ORGANIZE WHERE ID IN (7201, 7202, 7401, 7402, 7403, 7404)")
    End Sub

    Private Function OpenOrganize() As frmOrganize
        ' The semester is made active before logging in because the login shows the campus's
        ' active semester.
        ActiveSemester("1")
        LoginAdmin().ขอมลสาขาวชาToolStripMenuItem.PerformClick()
        Return ZalviVo.My.Forms.frmOrganize
    End Function

    ''' <summary>A major of the registrar's table (ORG_TYPE 11), replacing any left by an earlier run.</summary>
    Private Shared Sub RegistrarMajor(code As Integer, parent As Integer, campus As Integer, name As String)
        ' Deleting first lets a rerun insert the same ORG_CODE again without a duplicate. The
        ' REGIS_TEST schema prefix reaches the registrar's tables through the same connection.
        Exec("DELETE FROM REGIS_TEST.CM_ORGANIZE WHERE ORG_CODE = :p0", code)
        Exec("INSERT INTO REGIS_TEST.CM_ORGANIZE (ORG_CODE, PARENT_CODE, CAMPUS_CODE, NAME, ORG_TYPE) VALUES (:p0, :p1, :p2, :p3, 11)", code, parent, campus, name)
    End Sub

    <Test>
    Public Sub OrganizeLoadAddsNewMajors()
        ' With 7101 gone from ORGANIZE, the load can only pass by inserting it from the registrar
        ' row, which has parent 7100 and campus 4.
        Exec("DELETE FROM ORGANIZE WHERE ID = 7101")
        RegistrarMajor(7101, 7100, 4, "สาขาวิชานำเข้า 7101")
        Dim form = OpenOrganize()
        form.btnLoad.PerformClick()
        ' Exactly one dialog is expected: the import-done message and no error box.
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Dim t = Rows("SELECT PARENT_ID, CAMPUS_ID, NAME, ORG_TYPE FROM ORGANIZE WHERE ID = 7101")
        Assert.AreEqual(1, t.Rows.Count)
        ' The numeric columns are expected back as Decimal, hence 7100D, 4D and 11D.
        Assert.AreEqual({7100D, 4D, "สาขาวิชานำเข้า 7101", 11D}, t.Rows(0).ItemArray)
    End Sub

    <Test>
    Public Sub OrganizeLoadUpdatesAKnownMajorWithoutAddingIt()
        Exec("DELETE FROM ORGANIZE WHERE ID = 7102")
        ' The program's copy starts with another name, parent 7100 and a NULL campus. The
        ' registrar row differs in all three, so each one must be overwritten.
        Exec("INSERT INTO ORGANIZE (ID, PARENT_ID, CAMPUS_ID, NAME, ORG_TYPE) VALUES (7102, 7100, NULL, 'ชื่อเดิม', 11)")
        RegistrarMajor(7102, 7105, 4, "ชื่อใหม่ 7102")
        OpenOrganize().btnLoad.PerformClick()
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Dim t = Rows("SELECT NAME, PARENT_ID, CAMPUS_ID FROM ORGANIZE WHERE ID = 7102")
        ' One row shows the known major was updated in place, not inserted a second time.
        Assert.AreEqual(1, t.Rows.Count)
        Assert.AreEqual({"ชื่อใหม่ 7102", 7105D, 4D}, t.Rows(0).ItemArray)
    End Sub

    ''' <summary>A major of campus 1 as the program lists it, replacing any left by an earlier run.</summary>
    Private Shared Sub Major(id As Integer)
        Exec("DELETE FROM ORGANIZE WHERE ID = :p0", id)
        ' Parent 1, campus 1 and ORG_TYPE 11 make the row one of campus 1's majors, so the admin's
        ' lists offer it.
        Exec("INSERT INTO ORGANIZE (ID, PARENT_ID, CAMPUS_ID, NAME, ORG_TYPE) VALUES (:p0, 1, 1, :p1, 11)", id, "สาขาวิชาทดสอบ " & id)
    End Sub

    ''' <summary>A student of the registrar's table, replacing the one of that number in both databases.</summary>
    Private Shared Sub RegistrarStudent(dept As Integer, prefix As Integer, name As String, no As String)
        Exec("DELETE FROM REGIS_TEST.SS_STUDENT WHERE STUDENT_NO = :p0", no)
        ' The student is removed from CUSTOMER too, so a load has to insert it afresh. LNAME,
        ' level 12, section 3 and status 10 are fixed here and checked after loading.
        Exec("DELETE FROM CUSTOMER WHERE STUDENT_NO = :p0", no)
        Exec("INSERT INTO REGIS_TEST.SS_STUDENT (DEPT_CODE, PREFIX_ID, NAME, LNAME, STUDENT_NO, CITIZEN_ID, LEVEL_ID, SECTION_ID, STATUS_ID) VALUES (:p0, :p1, :p2, 'นำเข้า', :p3, '1234567890123', 12, 3, 10)", dept, prefix, name, no)
    End Sub

    Private Function LoadStudents(faculty As Integer) As frmLoadStudent
        ActiveSemester("1")
        LoginAdmin().studentAutoToolStripMenuItem.PerformClick()
        Dim form = ZalviVo.My.Forms.frmLoadStudent
        ' The value is given as Decimal to match the list's values. The assertion below stops the
        ' test there if faculty is not in the list.
        form.cbFaculty.SelectedValue = CDec(faculty)
        Assert.AreEqual(faculty, CInt(form.cbFaculty.SelectedValue))
        form.btnLoad.PerformClick()
        Return form
    End Function

    <Test>
    Public Sub LoadStudentAddsTheFacultysStudentsWithTitles()
        Major(7201)
        RegistrarStudent(7201, 1, "สมชาย", "IMP7201001")
        RegistrarStudent(7201, 3, "สมหญิง", "IMP7201002")
        ' Department 7209 is another faculty, so this student must not be loaded.
        RegistrarStudent(7209, 1, "คนอื่น", "IMP7201009")
        LoadStudents(7201)
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Dim t = Rows("SELECT STUDENT_NO, TITLE, FNAME, LNAME, ORGANIZE_ID, TYPE, LEVEL_ID, SECTION_ID, STATUS FROM CUSTOMER WHERE STUDENT_NO LIKE 'IMP7201%' ORDER BY STUDENT_NO")
        Assert.AreEqual(2, t.Rows.Count)
        ' Prefix 1 is expected to become the title "นาย", prefix 3 "นางสาว" (checked below).
        ' ORGANIZE_ID takes the student's department code 7201, and TYPE is 1.
        Assert.AreEqual({"IMP7201001", "นาย", "สมชาย", "นำเข้า", 7201D, 1D, 12D, 3D, 10D}, t.Rows(0).ItemArray)
        Assert.AreEqual({"IMP7201002", "นางสาว"}, t.Rows(1).ItemArray.Take(2).ToArray())
    End Sub

    <Test>
    Public Sub LoadStudentLeavesAnotherCampussStagedStudents()
        Major(7202)
        RegistrarStudent(7202, 1, "คนนี้", "IMP7202101")
        Exec("DELETE FROM CUSTOMER_TEMP WHERE STUDENT_NO = 'IMP7202102'")
        Exec("DELETE FROM CUSTOMER WHERE STUDENT_NO = 'IMP7202102'")
        ' A staged row for campus 2 with the same number pattern. Loading a campus-1 faculty must
        ' not move it into CUSTOMER.
        Exec("INSERT INTO CUSTOMER_TEMP (ORGANIZE_ID, FNAME, STUDENT_NO, CAMPUS_ID, TYPE, INPUTTYPE) VALUES (2999, 'วิทยาเขตอื่น', 'IMP7202102', 2, 1, 1)")
        LoadStudents(7202)
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE STUDENT_NO = 'IMP7202101'")))
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE STUDENT_NO = 'IMP7202102'")))
    End Sub

    <Test>
    Public Sub LoadStudentUpdatesAKnownStudentInPlace()
        Major(7202)
        RegistrarStudent(7202, 2, "ชื่อใหม่", "IMP7202001")
        ' The existing row was entered with INPUTTYPE 0, its names differ from the registrar's,
        ' and prefix 2 should turn its title into "นาง".
        Exec("INSERT INTO CUSTOMER (ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, TYPE, INPUTTYPE) VALUES (CUSTOMER_ID_SEQ.NEXTVAL, 7202, 'นาย', 'ชื่อเดิม', 'เดิม', 'IMP7202001', 1, 0)")
        Dim id = Scalar("SELECT ID FROM CUSTOMER WHERE STUDENT_NO = 'IMP7202001'")
        LoadStudents(7202)
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Dim t = Rows("SELECT ID, TITLE, FNAME, LNAME FROM CUSTOMER WHERE STUDENT_NO = 'IMP7202001'")
        Assert.AreEqual(1, t.Rows.Count)
        ' The same ID proves the row was updated in place rather than deleted and inserted again.
        Assert.AreEqual({id, "นาง", "ชื่อใหม่", "นำเข้า"}, t.Rows(0).ItemArray)
    End Sub

    ''' <summary>A staff member of the HR table, replacing the one of that citizen ID in both databases.</summary>
    Private Shared Sub Employee(code As String, titleId As Integer, citizen As String, department As Integer, position As Object)
        Exec("DELETE FROM REGIS.HR_EMPLOYEE WHERE CODE = :p0", code)
        ' Staff rows in CUSTOMER are looked up by STUDENT_NO holding the citizen ID, so that is
        ' the key deleted here. A Nothing position is bound as NULL.
        Exec("DELETE FROM CUSTOMER WHERE STUDENT_NO = :p0", citizen)
        Exec("INSERT INTO REGIS.HR_EMPLOYEE (CODE, TITLE_ID, NAME, LAST_NAME, CITIZEN_ID, DEPARTMENT_ID, TECHNIQUE_POSITION_ID) VALUES (:p0, :p1, :p2, 'บุคลากร', :p3, :p4, :p5)", code, titleId, "ชื่อ " & code, citizen, department, position)
    End Sub

    ''' <summary>HR department id (its code id + 50) and position id (an academic rank), replaced.</summary>
    Private Shared Sub DepartmentAndRank(id As Integer)
        Exec("DELETE FROM REGIS.HR_DEPARTMENT WHERE ID = :p0", id)
        Exec("DELETE FROM REGIS.HR_POSITION WHERE ID = :p0", id)
        ' The department's CODE is id + 50. For 7301 that gives 7351, the ORGANIZE_ID the staff
        ' test expects.
        Exec("INSERT INTO REGIS.HR_DEPARTMENT (ID, CODE) VALUES (:p0, :p1)", id, id + 50)
        Exec("INSERT INTO REGIS.HR_POSITION (ID, NAME) VALUES (:p0, 'รองศาสตราจารย์')", id)
    End Sub

    Private Sub LoadEmployees()
        ActiveSemester("1")
        LoginAdmin().humanToolStripMenuItem.PerformClick()
        ' The load runs on My.Forms' default instance, the form object the test drives.
        ZalviVo.My.Forms.frmLoadEmployee.btnLoad.PerformClick()
        Assert.AreEqual({"นำเข้าข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub LoadEmployeeAddsStaffWithAcademicRankAsTitle()
        DepartmentAndRank(7301)
        Employee("E7301", 1, "IMP7301001", 7301, 7301)
        LoadEmployees()
        Dim t = Rows("SELECT TITLE, FNAME, LNAME, ORGANIZE_ID, TYPE, DESC4 FROM CUSTOMER WHERE STUDENT_NO = 'IMP7301001'")
        Assert.AreEqual(1, t.Rows.Count)
        ' The title comes from the position name, not from TITLE_ID 1. TYPE 2 marks staff, and
        ' DESC4 holds the employee code.
        Assert.AreEqual({"รองศาสตราจารย์", "ชื่อ E7301", "บุคลากร", 7351D, 2D, "E7301"}, t.Rows(0).ItemArray)
    End Sub

    <Test>
    Public Sub LoadEmployeeKeepsStaffWithoutPositionAndDropsThoseWithoutDepartment()
        DepartmentAndRank(7302)
        ' With no position, the title falls back to TITLE_ID 3, expected as "นางสาว".
        Employee("E7302", 3, "IMP7302001", 7302, Nothing)
        ' Department 7399 is created by no setup here, so this employee is expected to be left
        ' out.
        Employee("E7303", 1, "IMP7302002", 7399, 7302)
        LoadEmployees()
        Assert.AreEqual("นางสาว", Scalar("SELECT TITLE FROM CUSTOMER WHERE STUDENT_NO = 'IMP7302001'"))
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE STUDENT_NO = 'IMP7302002'")))
    End Sub

    ''' <summary>Major and section (level 7, ปวส.) of that id for the add form, and no students numbered IMPid...</summary>
    Private Function OpenInsertStudent(id As Integer) As frmInsertStudent
        Major(id)
        Exec("DELETE FROM CM_SECTION WHERE SECTION_ID = :p0", id)
        ' A section at level 7, so a student saved in it is expected to carry LEVEL_ID 7.
        Exec("INSERT INTO CM_SECTION (SECTION_ID, LEVEL_ID, NAME) VALUES (:p0, 7, :p1)", id, "หมู่ " & id)
        ' Clears earlier runs' students of this id's number range, so the add and duplicate checks
        ' start empty.
        Exec("DELETE FROM CUSTOMER WHERE STUDENT_NO LIKE :p0", "IMP" & id & "%")
        ActiveSemester("1")
        LoginAdmin().เพมรายบคคลToolStripMenuItem.PerformClick()
        Return ZalviVo.My.Forms.frmInsertStudent
    End Function

    Private Shared Sub Add(form As frmInsertStudent, id As Integer, no As String, fname As String)
        form.cbOrganize.SelectedValue = CDec(id)
        form.cbSection.SelectedValue = CDec(id)
        ' Index 2 of the title list is expected to save as "นางสาว".
        form.cbTitle.SelectedIndex = 2
        form.txtStudentNo.Text = no
        form.txtFNAME.Text = fname
        form.txtLNAME.Text = "เพิ่มเอง"
        form.btnSave.PerformClick()
    End Sub

    ''' <summary>Searches for the keyword and clicks the first row of the result, as the user picks it.</summary>
    Private Shared Sub SearchAndPick(form As frmInsertStudent, keyword As String)
        form.txtKeyword.Text = keyword
        form.btnSearch.PerformClick()
        ' Exactly one match is required, so row 0 is surely the searched student.
        Assert.AreEqual(1, form.dgStudent.Rows.Count)
        ' The grid is clicked through mouse down and up, so whatever the form does on a cell click
        ' runs, such as filling the edit fields checked next.
        ClickCell(form.dgStudent, 0, 0)
    End Sub

    <Test>
    Public Sub InsertStudentAddsSearchesEditsAndDeletes()
        Dim form = OpenInsertStudent(7401)
        Add(form, 7401, "IMP7401001", "เพิ่ม")
        Assert.AreEqual({"บันทึกข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Dim t = Rows("SELECT ORGANIZE_ID, TITLE, FNAME, LNAME, LEVEL_ID, SECTION_ID, TYPE, INPUTTYPE FROM CUSTOMER WHERE STUDENT_NO = 'IMP7401001'")
        Assert.AreEqual(1, t.Rows.Count)
        ' INPUTTYPE 0 marks a student added by hand, and TYPE 1 a student. LEVEL_ID 7 comes from
        ' the chosen section.
        Assert.AreEqual({7401D, "นางสาว", "เพิ่ม", "เพิ่มเอง", 7D, 7401D, 1D, 0D}, t.Rows(0).ItemArray)

        SearchAndPick(form, "IMP7401001")
        Assert.AreEqual("เพิ่ม", form.txtFNAMEEdit.Text)
        ' The edit changes the student number, so the LIKE query below must find only the new
        ' number, with one row in all.
        form.txtStudentNoEdit.Text = "IMP7401002"
        form.txtFNAMEEdit.Text = "แก้ไข"
        form.cbTitleEdit.SelectedIndex = 1
        form.btnEdit.PerformClick()
        Assert.AreEqual("แก้ไขข้อมูลเรียบร้อย", Dialogs.Last)
        t = Rows("SELECT STUDENT_NO, ORGANIZE_ID, TITLE, FNAME, LEVEL_ID, SECTION_ID FROM CUSTOMER WHERE STUDENT_NO LIKE 'IMP7401%'")
        Assert.AreEqual(1, t.Rows.Count)
        ' Title index 1 of the edit list is expected to save as "นาง".
        Assert.AreEqual({"IMP7401002", 7401D, "นาง", "แก้ไข", 7D, 7401D}, t.Rows(0).ItemArray)

        SearchAndPick(form, "IMP7401002")
        form.btnDelete.PerformClick()
        Assert.AreEqual("ลบข้อมูลเรียบร้อย", Dialogs.Last)
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE STUDENT_NO LIKE 'IMP7401%'")))
    End Sub

    <Test>
    Public Sub InsertStudentRefusesADuplicateStudentNumberOnAddAndEdit()
        Dim form = OpenInsertStudent(7402)
        Const Student = "INSERT INTO CUSTOMER (ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, LEVEL_ID, SECTION_ID, TYPE, INPUTTYPE) VALUES (CUSTOMER_ID_SEQ.NEXTVAL, 7402, 'นาย', :p0, 'เดิม', :p1, 7, 7402, 1, 0)"
        Exec(Student, "คนแรก", "IMP7402001")
        Exec(Student, "คนที่สอง", "IMP7402002")
        ' Adding a number that already exists must show only the duplicate message and add
        ' nothing.
        Add(form, 7402, "IMP7402001", "ซ้ำ")
        Assert.AreEqual({"รหัสนักศึกษาซ้ำ ไม่สามารถเพิ่มข้อมูลได้ กรุณาตรวจสอบ"}, Dialogs.Texts.ToArray())
        SearchAndPick(form, "IMP7402002")
        ' Editing the second student to the first's number must be refused in the same way.
        form.txtStudentNoEdit.Text = "IMP7402001"
        form.btnEdit.PerformClick()
        Assert.AreEqual("รหัสนักศึกษาซ้ำ ไม่สามารถแก้ไขข้อมูลได้ กรุณาตรวจสอบ", Dialogs.Last)
        ' Both names are unchanged and in student-number order, so neither the add nor the edit
        ' wrote anything.
        Assert.AreEqual({"คนแรก", "คนที่สอง"}, Rows("SELECT FNAME FROM CUSTOMER WHERE STUDENT_NO LIKE 'IMP7402%' ORDER BY STUDENT_NO").Rows.Cast(Of DataRow)().Select(Function(r) r(0)).ToArray())
    End Sub

    <Test>
    Public Sub InsertStudentKeepsTheAddGroupsSectionsWhenTheEditLevelChanges()
        Dim form = OpenInsertStudent(7403)
        ' Changing the edit group's level must not reload the add group's sections. The saved row
        ' still has level 7 and section 7403.
        form.cbLevelEdit.SelectedIndex = 2
        Add(form, 7403, "IMP7403001", "เพิ่ม")
        Assert.AreEqual({"บันทึกข้อมูลเรียบร้อย"}, Dialogs.Texts.ToArray())
        Assert.AreEqual({7D, 7403D}, Rows("SELECT LEVEL_ID, SECTION_ID FROM CUSTOMER WHERE STUDENT_NO = 'IMP7403001'").Rows(0).ItemArray)
    End Sub

    <Test>
    Public Sub EditAndDeleteTakeTheClickedStudentAfterANewSearch()
        Dim form = OpenInsertStudent(7404)
        Const Student = "INSERT INTO CUSTOMER (ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, LEVEL_ID, SECTION_ID, TYPE, INPUTTYPE) VALUES (CUSTOMER_ID_SEQ.NEXTVAL, 7404, 'นาย', :p0, 'เดิม', :p1, 7, 7404, 1, 0)"
        Exec(Student, "คลิก", "IMP7404001")
        Exec(Student, "ค้นหา", "IMP7404002")
        ' The first student is clicked, then a new search shows only the second one.
        For Each press In {form.btnEdit, form.btnDelete}
            ' Each pass clicks the first student, then searches so the grid shows only the second.
            ' Edit and then delete must both act on the clicked student.
            SearchAndPick(form, "IMP7404001")
            form.txtKeyword.Text = "IMP7404002"
            form.btnSearch.PerformClick()
            form.txtFNAMEEdit.Text = "แก้ไข"
            press.PerformClick()
        Next
        ' Only the second student is left, with its name unchanged, so the edit and the delete
        ' both went to the first.
        Assert.AreEqual({"IMP7404002", "ค้นหา"}, Rows("SELECT STUDENT_NO, FNAME FROM CUSTOMER WHERE STUDENT_NO LIKE 'IMP7404%'").Rows.Cast(Of DataRow)().Single().ItemArray)
    End Sub
End Class
