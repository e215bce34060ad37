Imports System.Net
''' <summary>
''' Whole tray tool in one form. ListBox1 holds the loaded content lines, and Timer1 shows them one
''' per tick as balloon tips. Timer1 also reloads the list whenever the content file's write time
''' changes.
''' </summary>
Public Class Form1

    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Dispose of the icon when shutting down to prevent the icon lingering on the System tray
        NotifyIcon1.Dispose()
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Minimize and hide the window when the user closes it in the user interface (ie the X close button and pressing alt+f4 to close the window.)
        e.Cancel = False
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
        Me.Visible = False
    End Sub

    ''' <summary>
    ''' Index of the item last shown, -1 before the first. After a reload it can exceed the list
    ''' size, so every user wraps it before selecting.
    ''' </summary>
    Private shownItemIndex As Integer = -1
    Private datimerinterval As Integer = 30000
    Private datimetoshowball As Integer = 1000

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Setup the application on launch

        ' 1. record the install month on the first start, and ask an unregistered copy to register
        If My.Settings.installmonth = 0 Then
            My.Settings.installmonth = Date.Now.Month
        End If
        If My.Settings.registered = "no" Then
            RegisterForm.Show()
        Else
            Me.Button5.Visible = False
        End If

        ' 2. set up the shelf life timer interval
        If My.Settings.datimerinterval = Nothing Or My.Settings.datimerinterval = 0 Then
            Timer1.Interval = 30000
            My.Settings.datimerinterval = 30000
        Else
            Timer1.Interval = My.Settings.datimerinterval
        End If

        If My.Settings.datimetoshowball = Nothing Or My.Settings.datimetoshowball = 0 Then
            My.Settings.datimetoshowball = 1000
            datimetoshowball = 1000
        Else
            datimetoshowball = My.Settings.datimetoshowball
        End If

        If My.Settings.openwebsites = True Then
            Me.CheckBox1.Checked = True
        ElseIf My.Settings.openwebsites = False Then
            Me.CheckBox1.Checked = False
        End If

        Me.ComboBox1.Text = My.Settings.datimerinterval
        Me.ComboBox2.Text = My.Settings.datimetoshowball

        ' 3. Setup the application from the settings file
        Me.TextBox1.Text = My.Settings.pathc
        If Me.TextBox1.Text = "" Then
        Else
        Try
            Dim path As String = Me.TextBox1.Text
            My.Settings.pathc = path
            ' Clearing first stops this load from doubling the lines TextChanged just added.
            Me.ListBox1.Items.Clear()


            If (path.ToLower().Contains("http://") Or path.ToLower().Contains("ftp.")) Then
                Using webClient As New WebClient()
                    Dim DocumentContents As String = webClient.DownloadString(path)
                    ' Only CRLF splits lines, and blank lines are dropped. The file branch below
                    ' keeps blank lines and also splits on lone CR or LF.
                    Dim Lines As String() = DocumentContents.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    Me.ListBox1.Items.AddRange(Lines)
                End Using
            End If

            If IO.File.Exists(path) Then
                Using reader As New IO.StreamReader(path)
                    While reader.Peek <> -1
                        ' ReadLine keeps empty lines as empty entries.
                        Me.ListBox1.Items.Add(reader.ReadLine)
                    End While
                End Using
            End If
        Catch ex As Exception

        End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Open file dialog click
        If Me.OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim path As String = Me.OpenFileDialog1.FileName

        ' Remember the path for next time they open the app
        My.Settings.pathc = path

        Try
            Me.ListBox1.Items.Clear()
            If IO.File.Exists(path) Then
                Using reader As New IO.StreamReader(path)
                    While reader.Peek <> -1
                        Me.ListBox1.Items.Add(reader.ReadLine)
                    End While
                End Using
            End If
        Catch ex As Exception

        End Try

        ' Setting Text raises TextChanged only when the path differs. That handler then loads the
        ' content again.
        Me.TextBox1.Text = path
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Help and About button
        MsgBox("Tiny Chunks learning is used to provide small amounts of useful information in form of a Balloon tooltip through the Operating Systems System Tray notification area. It can be an easy way of gaining knowledge about many things by letting smaller bits of information sink in, instead of presenting a huge page/book all at once! Any subject can be learnt/presented such as a new programming language or even a story book, anything really. The information is stored on a central file/server and is pulled down in small snippets of learning text for display in the balloon when needed. The interval of when and how long/often messages are displayed can be adjusted. Short description: Giving you small amounts of training information at regular intervals. " & Chr(10) & Chr(10) & "Designed and copyrighted by Jordan Miles, " & ChrW(&H200E) & "10 January " & ChrW(&H200E) & "2011 'all rights reserved', I allow you to use this tool free for personal use but feel free to use the donate button if this tool helps you and you want to support the developer, if you are using it for work or business purpposes please contact Jordan Miles (email:jordan.miles@mail.example) to obtain a license.", MsgBoxStyle.Information, "Tiny Chunks Help and About")
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        'Main timer code

        ' Show a ballooon message with the next item in the content file
        If Me.ListBox1.Items.Count > 0 Then

            ' Same stepping as the Next button: advance, then wrap before selecting, since a reload
            ' may have shortened the list below the saved index.
            shownItemIndex = shownItemIndex + 1
            If shownItemIndex >= Me.ListBox1.Items.Count Then
                shownItemIndex = 0
            End If
            Me.ListBox1.SetSelected(shownItemIndex, True)
            Me.NotifyIcon1.BalloonTipText = Me.ListBox1.SelectedItem.ToString

            ' The timeout is a request. The OS may clamp or ignore it.
            Me.NotifyIcon1.ShowBalloonTip(datimetoshowball)
        End If

        ' Code to check if the file has been updated to re-load the content information
        Try
            ' Empty or web paths throw here or give no usable time, and the outer Try swallows
            ' that.
            Dim filen As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(Me.TextBox1.Text)
            Dim newfileval As String = filen.LastWriteTime.ToString

            ' oldfileval starts as Nothing, so the first tick always reloads. The string form has
            ' one-second resolution, so two writes in the same second look unchanged.
            If oldfileval = newfileval Then
            Else
                Try
                    Try
                        Dim path As String = Me.TextBox1.Text
                        My.Settings.pathc = path
                        ' The index is not reset here. The wrap on the next show handles a shorter
                        ' list.
                        Me.ListBox1.Items.Clear()


                        If (path.ToLower().Contains("http://") Or path.ToLower().Contains("ftp.")) Then
                            Using webClient As New WebClient()
                                Dim DocumentContents As String = webClient.DownloadString(path)
                                Dim Lines As String() = DocumentContents.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                                Me.ListBox1.Items.AddRange(Lines)
                            End Using
                        End If

                        If IO.File.Exists(path) Then
                            Using reader As New IO.StreamReader(path)
                                While reader.Peek <> -1
                                    Me.ListBox1.Items.Add(reader.ReadLine)
                                End While
                            End Using
                        End If
                    Catch ex As Exception

                    End Try
                    ' The timestamp is recorded even if loading failed, so a failed load is not
                    ' retried until the file changes again.
                    oldfileval = newfileval
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        End Try


    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' Roughly once a half a second to check if the form is minimized to the system tray so that the program can hide itself from Taskbar and the Alt+Tab cycle

        If Me.WindowState = Windows.Forms.FormWindowState.Minimized Then
            Me.Hide()
            Me.Visible = False
        End If
    End Sub

    Private Sub NotifyIcon1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.Click
        'Show the form on icon click
        Me.Show()
        Me.WindowState = FormWindowState.Normal
        Me.Visible = True

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        'Go to next content item
        If Me.ListBox1.Items.Count > 0 Then
            ' Advance first, then show. From the last item this wraps to index 0.
            shownItemIndex = shownItemIndex + 1
            If shownItemIndex >= Me.ListBox1.Items.Count Then
                shownItemIndex = 0
            End If
            Me.ListBox1.SetSelected(shownItemIndex, True)
            Me.NotifyIcon1.BalloonTipText = Me.ListBox1.SelectedItem.ToString

            Me.NotifyIcon1.ShowBalloonTip(datimetoshowball)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Go back to the previous content item in the list
        Try
            If Me.ListBox1.Items.Count > 0 Then
                shownItemIndex = shownItemIndex - 1
                ' Stepping back from index 0, or from past the end of a shortened list, wraps to the
                ' last item.
                If shownItemIndex < 0 OrElse shownItemIndex >= Me.ListBox1.Items.Count Then
                    shownItemIndex = Me.ListBox1.Items.Count - 1
                End If
                Me.ListBox1.SetSelected(shownItemIndex, True)
                Me.NotifyIcon1.BalloonTipText = Me.ListBox1.SelectedItem.ToString

                Me.NotifyIcon1.ShowBalloonTip(datimetoshowball)
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Only picks from the list come through this handler. The items are millisecond strings,
        ' and Val turns them into a number.
        datimerinterval = Val(Me.ComboBox1.SelectedItem)
        ' 2. set up the shelf life timer interval
        Me.Timer1.Interval = datimerinterval
        My.Settings.datimerinterval = datimerinterval
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        datimetoshowball = Val(Me.ComboBox2.SelectedItem)
        My.Settings.datimetoshowball = datimetoshowball
    End Sub

    Private Sub NotifyIcon1_BalloonTipClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClicked
        ' Copy the URL part of the balloon tooltip code, provided it is in the right format, and run it in the default web browser
        ' BalloonTipText Format example -> ***App.name*** ***App.subscript*** Click Here To Find Out More--> followed by a link to an .aspx page ending in ?aid=1
        ' Get all after http://
        If Me.NotifyIcon1.BalloonTipText.Contains("http://") Then
            Dim balloonText As String = Me.NotifyIcon1.BalloonTipText
            Dim urlStart As Integer
            urlStart = balloonText.IndexOf("http://")
            Dim urlLength As Integer
            urlLength = balloonText.Length - urlStart
            Dim urlText As String
            urlText = balloonText.Substring(urlStart, urlLength)
            ' Get all before .aspx?aid=1 and include .aspx?aid=1
            Dim urlEnd As Integer
            urlEnd = urlText.IndexOf(".aspx?aid=") + 15
            If urlText.IndexOf(".aspx?aid=") < 0 OrElse urlEnd > urlText.Length Then
                urlEnd = urlText.Length
            End If
            Dim url As String
            url = urlText.Remove(urlEnd, urlText.Length - urlEnd)
            If My.Settings.openwebsites = True Then
                Try
                    Dim target As Uri = Nothing
                    ' Only absolute http URIs are launched. Text that fails to parse as a URI
                    ' opens nothing.
                    If Uri.TryCreate(url, UriKind.Absolute, target) AndAlso target.Scheme = Uri.UriSchemeHttp Then
                        Process.Start(target.AbsoluteUri)
                    End If
                Catch ex As Exception

                End Try
            End If
        End If

    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize the listbox when the form is resized by the user
        Me.ListBox1.Height = Me.Height - 150
        Me.ListBox1.Width = Me.Width - 20

    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        'Go to next content item on a mouse double click
        If Me.ListBox1.Items.Count > 0 Then
            ' Same stepping as the Next button: advance, wrap to 0 past the end, then show.
            shownItemIndex = shownItemIndex + 1
            If shownItemIndex >= Me.ListBox1.Items.Count Then
                shownItemIndex = 0
            End If
            Me.ListBox1.SetSelected(shownItemIndex, True)
            Me.NotifyIcon1.BalloonTipText = Me.ListBox1.SelectedItem.ToString

            Me.NotifyIcon1.ShowBalloonTip(datimetoshowball)
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Setup that if a URL is detcetect in the loaded content and the user clicks on the ballooon, the web page will be displayed
        If CheckBox1.Checked = True Then
            My.Settings.openwebsites = True
        ElseIf CheckBox1.Checked = False Then
            My.Settings.openwebsites = False
        End If


    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' If the user enters a new path manually into the text box, load the content
        Try
            Dim path As String = Me.TextBox1.Text
            My.Settings.pathc = path
            Me.ListBox1.Items.Clear()


            If (path.ToLower().Contains("http://") Or path.ToLower().Contains("ftp.")) Then
                Using webClient As New WebClient()
                    Dim DocumentContents As String = webClient.DownloadString(path)
                    Dim Lines As String() = DocumentContents.Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
                    Me.ListBox1.Items.AddRange(Lines)
                End Using
            End If

            If IO.File.Exists(path) Then
                Using reader As New IO.StreamReader(path)
                    While reader.Peek <> -1
                        Me.ListBox1.Items.Add(reader.ReadLine)
                    End While
                End Using
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Holds the content file's last write time as text from the last reload. Nothing means no
    ''' reload has happened yet.
    ''' </summary>
    Private oldfileval As String

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Donate Button
        Try
            System.Diagnostics.Process.Start("iexplore.exe", "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_ACCOUNT_ID&lc=GB&item_name=JMiles&currency_code=GBP&bn=PP%2dDonationsBF%3abtn_donate_SM%2egif%3aNonHosted")
        Catch ex As Exception

        End Try

    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

    End Sub
End Class
