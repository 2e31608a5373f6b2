Imports System.IO
Imports System.Threading
Imports Oracle.DataAccess.Client

<Assembly: Apartment(ApartmentState.STA)>
<Assembly: NonParallelizable>

''' <summary>
''' Starts the sign-in stand-in for the whole run on the port that the program's .config names
''' (tests/run.sh points it there as the start command does) and loads the program's settings; the
''' database stand-in is started by .ci/run or the README's test command.
''' </summary>
<SetUpFixture>
Public Class Fixture
    Public Const Cashier As String = "cashier1"
    Public Const CashierPassword As String = "secret1"
    Private Shared signIn As Process

    Public Shared ReadOnly Property Root() As String
        Get
            Return Path.GetFullPath(Path.Combine(TestContext.CurrentContext.TestDirectory, "..", "..", "..", ".."))
        End Get
    End Property

    <OneTimeSetUp>
    Public Sub StartSignIn()
        signIn = Process.Start(New ProcessStartInfo("mono", String.Format("""{0}"" {1} {2}:{3}", Path.Combine(Root, "stubs", "SignIn", "bin", "Debug", "SignIn.exe"), New Uri(ZalviVo.My.Settings.verify_url).Port, Cashier, CashierPassword)) With {.UseShellExecute = False})
        Thread.Sleep(1500)
        ' My.Application.Info describes the entry assembly: ZalviVo.exe when the program runs.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(ZalviVo.My.Application, New ApplicationServices.AssemblyInfo(GetType(frmMain).Assembly))
        ZalviVo.My.Forms.frmLogin.LoadDefault()
        ZalviVo.My.Forms.frmLogin.Dispose()
    End Sub

    <OneTimeTearDown>
    Public Sub StopSignIn()
        If signIn IsNot Nothing AndAlso Not signIn.HasExited Then signIn.Kill()
    End Sub
End Class

''' <summary>What every test shares: the dialog answerer, a clean set of forms, the database.</summary>
Public MustInherit Class TestBase
    <SetUp>
    Public Sub BaseSetUp()
        Dialogs.Reset()
    End Sub

    <TearDown>
    Public Sub CloseForms()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Logs in through frmLogin as the program starts it and returns the main window.</summary>
    Protected Function Login(user As String, password As String, Optional campus As Integer = 1) As frmMain
        Dim form As frmLogin = ZalviVo.My.Forms.frmLogin
        form.Show()
        form.cmbCampus.SelectedIndex = campus - 1
        form.txtUsername.Text = user
        form.txtPassword.Text = password
        form.btnOK.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of frmMain)().FirstOrDefault()
    End Function

    Protected Function LoginAdmin() As frmMain
        Return Login("admin", "admin1234")
    End Function

    ''' <summary>Makes the campus's only active semester, as the login shows it.</summary>
    Protected Shared Sub ActiveSemester(name As String, Optional campus As Integer = 1)
        Exec("UPDATE SEMESTER SET ACTIVE = 0 WHERE CAMPUS_ID = :p0", campus)
        Exec("INSERT INTO SEMESTER (ID, NAME, YEARCODE, ACTIVE, CAMPUS_ID) VALUES (SEMESTER_ID_SEQ.NEXTVAL, :p0, 2569, 1, :p1)", name, campus)
    End Sub

    ''' <summary>An account of the campus, as the user accounts form saves it.</summary>
    Protected Shared Sub Account(user As String, role As Integer, status As Integer, Optional campus As Integer = 1)
        Exec("DELETE FROM USERNAME WHERE USERNAME = :p0", user)
        Exec("INSERT INTO USERNAME (ID, USERNAME, PASSWORD, FULLNAME, ROLE_ID, STATUS, ACCOUNT, CAMPUS_ID) VALUES (USER_ID_SEQ.NEXTVAL, :p0, NULL, :p1, :p2, :p3, 1, :p4)", user, "คุณ " & user, role, status, campus)
    End Sub

    Protected Shared Function NewCategory(name As String, Optional campus As Integer = 1) As Integer
        Exec("INSERT INTO CATEGORY (ID, CAMPUS_ID, NAME) VALUES (CATEGORY_ID_SEQ.NEXTVAL, :p0, :p1)", campus, name)
        Return CInt(Scalar("SELECT ID FROM CATEGORY WHERE NAME = :p0", name))
    End Function

    Protected Shared Function NewItem(category As Integer, name As String, Optional master As Integer = 0) As Integer
        Exec("INSERT INTO ITEM (ID, CATEGORY_ID, NAME, DEFAULT_AMOUNT, MASTER) VALUES (ITEM_ID_SEQ.NEXTVAL, :p0, :p1, 100, :p2)", category, name, master)
        Return CInt(Scalar("SELECT ID FROM ITEM WHERE NAME = :p0", name))
    End Function

    ''' <summary>Clicks a grid cell as a user does: the left button goes down and up on the cell.</summary>
    Protected Shared Sub ClickCell(grid As DataGridView, row As Integer, col As Integer)
        Dim cell = grid.GetCellDisplayRectangle(col, row, True)
        Dim click As New MouseEventArgs(MouseButtons.Left, 1, cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2, 0)
        For Each name In {"OnMouseDown", "OnMouseUp"}
            GetType(DataGridView).GetMethod(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {click})
        Next
    End Sub

    Protected Shared Function Exec(sql As String, ParamArray values() As Object) As Integer
        Using db As New OracleConnection(config.oradb)
            db.Open()
            Dim cmd As New OracleCommand(sql, db)
            For i = 0 To values.Length - 1
                cmd.Parameters.Add("p" & i, values(i))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Protected Shared Function Rows(sql As String, ParamArray values() As Object) As DataTable
        Using db As New OracleConnection(config.oradb)
            db.Open()
            Dim cmd As New OracleCommand(sql, db)
            For i = 0 To values.Length - 1
                cmd.Parameters.Add("p" & i, values(i))
            Next
            Dim ds As New DataSet
            Dim adapter As New OracleDataAdapter(cmd)
            adapter.Fill(ds)
            Return ds.Tables(0)
        End Using
    End Function

    Protected Shared Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim t = Rows(sql, values)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function
End Class
