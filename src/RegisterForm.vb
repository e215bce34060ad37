''' <summary>
''' Checks a typed key against one fixed string, stores it in the registered setting when it
''' matches, and hides Form1's Button5. An unregistered form can't be closed outside the install
''' month.
''' </summary>
Public Class RegisterForm

    Private Sub RegisterForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A stored matching key hides Button5 on every close. Any value other than that key or
        ' "no" lets the close proceed untouched.
        If My.Settings.registered = "555-333-444-AAA" Then
            Form1.Button5.Visible = False
        ElseIf My.Settings.registered = "no" Then
            Dim now As Date = Date.Now
            Dim month_ As Integer = now.Month
            Dim installmon As Integer = My.Settings.installmonth
            ' Only month numbers are compared: installmonth 3 and a date in April give 4 ≠ 3, so
            ' the close is cancelled.
            If Not installmon = month_ Then
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub RegisterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text = "555-333-444-AAA" Then
            ' Saving the key makes the Close below take FormClosing's first branch.
            My.Settings.registered = TextBox1.Text
            Form1.Button5.Visible = False
            Me.Close()
        Else
            MsgBox("Sorry, the registration number you entered is invalid,. Please enter the number provided to you when you purchased this software.")
        End If
    End Sub
End Class
