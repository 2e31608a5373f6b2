Imports Oracle.DataAccess.Client
''' <summary>
''' Changes the password of the 'admin' USERNAME row, which frmLogin checks for the admin login.
''' frmMain opens this form for admin only. Passwords are trimmed, as frmLogin trims the one
''' typed at login.
''' </summary>
Public Class frmChangePassword

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Both boxes are compared after trimming, so "abc " and "abc" count as the same password.
        If txtNewPassword.Text.Trim <> txtConfirmPassword.Text.Trim Then
            MessageBox.Show("รหัสผ่านใหม่ทั้งสองช่องไม่ตรงกัน", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Return
        End If

        Dim changed As Boolean = False
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            ' lower() makes the name match case-insensitive, so a row named Admin also counts; the
            ' password is compared exactly.
            sql = "select count(*) from USERNAME"
            sql = sql & " Where lower(username) = :username"
            sql = sql & " and password = :password"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                ' Parameters are bound by name, so the Add order need not follow the placeholders
                ' in the SQL.
                .BindByName = True
                .Parameters.Add("username", "admin")
                .Parameters.Add("password", txtOldPassword.Text.Trim)
            End With

            ' ExecuteScalar returns Object, so CInt converts the count before the zero test.
            If CInt(cmd.ExecuteScalar) = 0 Then
                MessageBox.Show("รหัสผ่านเดิมไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            Else
                sql = "UPDATE USERNAME"
                sql = sql & " SET password = :new_password"
                sql = sql & " Where lower(username) = :username"
                ' The old password is checked again in the UPDATE itself, so the row changes only
                ' if it still matches when the statement runs.
                sql = sql & " and password = :password"

                With cmd
                    .CommandText = sql
                    ' Drops the count query's two parameters so only the three below are bound.
                    .Parameters.Clear()
                    .Parameters.Add("new_password", txtNewPassword.Text.Trim)
                    .Parameters.Add("username", "admin")
                    .Parameters.Add("password", txtOldPassword.Text.Trim)
                    .ExecuteNonQuery()
                End With
                changed = True
                MessageBox.Show("เปลี่ยนรหัสผ่านเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' Only a finished update closes the form; a wrong old password or a database error clears
        ' that box for another try.
        If changed Then
            Me.Close()
        Else
            txtOldPassword.Clear()
            txtOldPassword.Focus()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
