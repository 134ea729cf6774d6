Imports System.Data.SqlClient

Public Class User

    ''' <summary>
    ''' Set from the matched row's Aktif column as soon as the row is read, before any password
    ''' check, so it keeps that value even when the password is then rejected.
    ''' </summary>
    Public HesapAktif As Boolean = False

    ''' <summary>
    ''' Closes the dialog without touching any Form1 control, so the main form keeps whatever access
    ''' state it had before.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub btnok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnok.Click
        ' An empty password is rejected here, before any database work.
        If txtPassword.Text = "" Then
            MessageBox.Show("LÜTFEN ŞİFRE GİRİNİZ", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim Baglanti As SqlConnection
        Dim Adaptor As SqlDataAdapter
        Dim DtSet As DataSet

        Try
            Baglanti = New SqlConnection(Form1.ConnectionStrings)
            ' Looks up the row whose Users value equals the combo text, passed as a parameter.
            ' Every later step reads only row 0 of the result.
            Dim Komut As New SqlCommand("Select * From UserCode where Users=@Users", Baglanti)
            Komut.Parameters.AddWithValue("@Users", cmbUser.Text)
            Adaptor = New SqlDataAdapter(Komut)
            DtSet = New DataSet
            ' Fill opens and closes the connection itself, so the connection is never opened
            ' explicitly. If no row matches, the Rows(0) reads below throw and the Catch shows the
            ' database error message.
            Adaptor.Fill(DtSet, "UserCode")

            HesapAktif = DtSet.Tables(0).Rows(0)("Aktif")

            ' When UpperWord is true, the input is accepted in three forms: as typed, upper-cased,
            ' or lower-cased. When it is false, only the exact typed text is tried.
            If DtSet.Tables(0).Rows(0)("UpperWord") = True Then

                ' All accepting branches do the same thing. They show the user name in
                ' Form1.Label24, set Form1's controls by role, refill users, show tab 5 and close
                ' this dialog.
                If DtSet.Tables(0).Rows(0)("Password") = txtPassword.Text Then
                    Form1.Label24.Text = DtSet.Tables(0).Rows(0)("Users")
                    ' Only the exact string ADMINISTRATOR gets the editing controls. Any other
                    ' user has two text boxes cleared, ComboBox21 deselected, GroupBox3, GroupBox5
                    ' and Button20 disabled, DataGridView5 made read-only, and GroupBox4 enabled.
                    ' The administrator gets the reverse.
                    If DtSet.Tables(0).Rows(0)("Users") <> "ADMINISTRATOR" Then
                        Form1.TextBox56.Text = ""
                        Form1.TextBox55.Text = ""
                        Form1.ComboBox21.SelectedIndex = -1
                        Form1.GroupBox3.Enabled = False
                        Form1.GroupBox5.Enabled = False
                        Form1.Button20.Enabled = False
                        Form1.DataGridView5.ReadOnly = True
                        Form1.GroupBox4.Enabled = True
                    Else
                        Form1.GroupBox3.Enabled = True
                        Form1.GroupBox5.Enabled = True
                        Form1.Button20.Enabled = True
                        Form1.DataGridView5.ReadOnly = False
                        Form1.GroupBox4.Enabled = False
                    End If
                    ' Runs before the tab control is shown, so the refreshed data is in place when
                    ' tab 5 becomes visible.
                    Form1.KullaniciDoldur()
                    Form1.TabControl1.Visible = True
                    Form1.TabControl1.SelectedIndex = 5
                    Form1.TabControl1.Visible = True
                    Me.Close()
                ElseIf DtSet.Tables(0).Rows(0)("Password") = txtPassword.Text.ToUpper Then
                    Form1.Label24.Text = DtSet.Tables(0).Rows(0)("Users")
                    If DtSet.Tables(0).Rows(0)("Users") <> "ADMINISTRATOR" Then
                        Form1.TextBox56.Text = ""
                        Form1.TextBox55.Text = ""
                        Form1.ComboBox21.SelectedIndex = -1
                        Form1.GroupBox3.Enabled = False
                        Form1.GroupBox5.Enabled = False
                        Form1.Button20.Enabled = False
                        Form1.DataGridView5.ReadOnly = True
                        Form1.GroupBox4.Enabled = True
                    Else
                        Form1.GroupBox3.Enabled = True
                        Form1.GroupBox5.Enabled = True
                        Form1.Button20.Enabled = True
                        Form1.DataGridView5.ReadOnly = False
                        Form1.GroupBox4.Enabled = False
                    End If
                    Form1.KullaniciDoldur()
                    Form1.TabControl1.Visible = True
                    Form1.TabControl1.SelectedIndex = 5
                    Me.Close()
                ElseIf DtSet.Tables(0).Rows(0)("Password") = txtPassword.Text.ToLower Then
                    Form1.Label24.Text = DtSet.Tables(0).Rows(0)("Users")
                    If DtSet.Tables(0).Rows(0)("Users") <> "ADMINISTRATOR" Then
                        Form1.TextBox56.Text = ""
                        Form1.TextBox55.Text = ""
                        Form1.ComboBox21.SelectedIndex = -1
                        Form1.GroupBox3.Enabled = False
                        Form1.GroupBox5.Enabled = False
                        Form1.Button20.Enabled = False
                        Form1.DataGridView5.ReadOnly = True
                        Form1.GroupBox4.Enabled = True
                    Else
                        Form1.GroupBox3.Enabled = True
                        Form1.GroupBox5.Enabled = True
                        Form1.Button20.Enabled = True
                        Form1.DataGridView5.ReadOnly = False
                        Form1.GroupBox4.Enabled = False
                    End If
                    Form1.KullaniciDoldur()
                    Form1.TabControl1.Visible = True
                    Form1.TabControl1.SelectedIndex = 5
                    Me.Close()
                Else
                    MessageBox.Show("HATALI ŞİFRE", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.Text = ""
                End If
            Else

                ' With UpperWord false, no case variants are tried, so stored "ABC" with typed
                ' "abc" ends in the rejection below.
                If DtSet.Tables(0).Rows(0)("Password") = txtPassword.Text Then
                    Form1.Label24.Text = DtSet.Tables(0).Rows(0)("Users")
                    If DtSet.Tables(0).Rows(0)("Users") <> "ADMINISTRATOR" Then
                        Form1.TextBox56.Text = ""
                        Form1.TextBox55.Text = ""
                        Form1.ComboBox21.SelectedIndex = -1
                        Form1.GroupBox3.Enabled = False
                        Form1.GroupBox5.Enabled = False
                        Form1.Button20.Enabled = False
                        Form1.DataGridView5.ReadOnly = True
                        Form1.GroupBox4.Enabled = True
                    Else
                        Form1.GroupBox3.Enabled = True
                        Form1.GroupBox5.Enabled = True
                        Form1.Button20.Enabled = True
                        Form1.DataGridView5.ReadOnly = False
                        Form1.GroupBox4.Enabled = False
                    End If
                    Form1.KullaniciDoldur()
                    Form1.TabControl1.Visible = True
                    Form1.TabControl1.SelectedIndex = 5
                    Me.Close()
                Else
                    MessageBox.Show("HATALI ŞİFRE", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.Text = ""
                End If
            End If
        Catch ex As Exception
            ' Any exception in the lookup, including a missing row or a failed conversion of a
            ' column value, ends here. Form1 is left unchanged.
            MessageBox.Show("DATABASE HATASI !", "HATA", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the user list in this dialog and in Form1.ComboBox13 from the same query. The outcome
    ''' of that query is what sets Form1's connection status flag and label.
    ''' </summary>
    Private Sub User_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Baglanti As SqlConnection
        Dim Adaptor As SqlDataAdapter
        Dim DtSet As DataSet

        Try
            ' Both lists are cleared first, so reopening the dialog does not duplicate names.
            cmbUser.Items.Clear()
            Form1.ComboBox13.Items.Clear()
            txtPassword.Text = ""
            Baglanti = New SqlConnection(Form1.ConnectionStrings)
            Adaptor = New SqlDataAdapter("Select * From UserCode", Baglanti)
            DtSet = New DataSet
            Adaptor.Fill(DtSet, "UserCode")
            ' With zero rows, both lists stay empty and unselected, yet the code still reports the
            ' connection as made.
            If DtSet.Tables(0).Rows.Count > 0 Then
                For a As Integer = 0 To DtSet.Tables(0).Rows.Count - 1
                    cmbUser.Items.Add(DtSet.Tables(0).Rows(a)("Users"))
                    Form1.ComboBox13.Items.Add(DtSet.Tables(0).Rows(a)("Users"))
                Next
                ' Selecting index 0 raises cmbUser_SelectedIndexChanged, which moves focus to the
                ' password box.
                cmbUser.SelectedIndex = 0
                Form1.ComboBox13.SelectedIndex = 0
            End If
            txtPassword.Select()
            txtPassword.Focus()

            Form1.SqlConnectionError = False
            Form1.Label93.Text = "SQL BAĞLANTISI KURULDU"
            Form1.Label93.BackColor = Color.DarkBlue
        Catch ex As Exception
            ' Any failure in loading, such as an unreachable server, marks Form1's connection as
            ' failed. The dialog still opens with empty lists.
            Form1.SqlConnectionError = True
            Form1.Label93.Text = "SQL BAĞLANTISI YOK"
            Form1.Label93.BackColor = Color.Maroon
        End Try
    End Sub

    ''' <summary>
    ''' Every change of user moves focus to the password box, so the user can type at once.
    ''' </summary>
    Private Sub cmbUser_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbUser.SelectedIndexChanged
        txtPassword.Select()
        txtPassword.Focus()
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        ' Keys.Enter has the value 13, the carriage return character that the Enter key produces
        ' in KeyPress.
        If Asc(e.KeyChar) = Keys.Enter Then
            ' Marking the key as handled stops the text box from processing the Enter character.
            ' PerformClick then runs the same path as clicking btnok.
            e.Handled = True
            btnok.PerformClick()
        End If
    End Sub
End Class
