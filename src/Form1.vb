''' <summary>
''' Mirrors an in-simulator text menu, read through FSUIPC, as up to ten buttons on this form and
''' lets the user pick entries from it. TimerConnection retries the connection until it opens, then
''' TimerMain polls the menu every tick, redraws the buttons through GSXButtons and shows the prompt
''' in Label1. Button11 sends Ctrl+Shift+F12, and each numbered button sends the digit key for its
''' menu position before clearing and redrawing. The shared GSXMenu object is refreshed before each
''' read, and the buttons' text and visibility are the only on-screen copy of the menu. Any
''' exception while polling closes the connection and restarts the connect loop.
''' </summary>
Public Class Form1
    Dim GSXKeyString As String = ""
    Dim GSXSendKey As Integer = 0
    Dim IsOnGround As FSUIPC.Offset(Of UInt16) = New FSUIPC.Offset(Of UInt16)(870)
    ''' <summary>
    ''' GSXMenu is shared by the click handlers and both timers, and each of them calls RefreshData
    ''' before reading it.
    ''' </summary>
    Dim GSXMenu As FSUIPC.TextMenu = New FSUIPC.TextMenu

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Starts with every choice button hidden and an empty prompt, so nothing shows until
        ' TimerMain finds a menu.
        HideButton()
        Label1.Text = ""
    End Sub


    ''' <summary>
    ''' Tries to open the connection every 1000 ms; a failed Open only changes the status text. Once
    ''' open, this timer stops and TimerMain takes over polling until the connection drops.
    ''' </summary>
    Private Sub TimerConnection_Tick(sender As Object, e As EventArgs) Handles TimerConnection.Tick
        Try
            FSUIPC.FSUIPCConnection.Open()
        Catch
            ToolStripStatusLabel1.Text = "Disconnected"
        End Try
        ' The decision rests on IsOpen, not on whether Open threw, so the status only flips to
        ' Connected after a real connection.
        If FSUIPC.FSUIPCConnection.IsOpen Then
            TimerConnection.Stop()
            TimerMain.Start()
            ToolStripStatusLabel1.Text = "Connected"

        End If
    End Sub

    Private Sub Button11_Click(sender As Object, e As EventArgs) Handles Button11.Click
        ' Both branches send the same Ctrl+Shift+F12 chord. They differ only in whether the
        ' buttons are redrawn and in which caption Button11 gets.
        Try
            GSXMenu.RefreshData()
            ' The menu counts as shown only when it has items and IsMenu is true. If either check
            ' fails, the branch that redraws the buttons runs.
            If GSXMenu.MenuItemCount > 0 And GSXMenu.IsMenu = True Then
                FSUIPC.FSUIPCConnection.Process()
                FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.F12, FSUIPC.SendModifierKeys.Shift Or FSUIPC.SendModifierKeys.Control, Nothing)
                Button11.Text = "Show GSX Menu"
            Else
                FSUIPC.FSUIPCConnection.Process()
                FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.F12, FSUIPC.SendModifierKeys.Shift Or FSUIPC.SendModifierKeys.Control, Nothing)
                GSXButtons()
                Button11.Text = "Hide GSX Menu"

            End If
        Catch
            ToolStripStatusLabel1.Text = "Disconnected"
        End Try
    End Sub
    ''' <summary>
    ''' Item i goes to Button(i+1), so a menu with more than ten items shows only its first ten. The
    ''' method sets Visible and Text but never touches Label1.
    ''' </summary>
    Private Sub GSXButtons()
        GSXMenu.RefreshData()

        GSXMenu.RefreshData()
        For i As Integer = 0 To GSXMenu.MenuItemCount - 1
            Select Case i
                Case 0
                    Button1.Visible = True
                    Button1.Text = GSXMenu.MenuItems(0)
                Case 1
                    Button2.Visible = True
                    Button2.Text = GSXMenu.MenuItems(1)
                Case 2
                    Button3.Visible = True
                    Button3.Text = GSXMenu.MenuItems(2)
                Case 3
                    Button4.Visible = True
                    Button4.Text = GSXMenu.MenuItems(3)
                Case 4
                    Button5.Visible = True
                    Button5.Text = GSXMenu.MenuItems(4)
                Case 5
                    Button6.Visible = True
                    Button6.Text = GSXMenu.MenuItems(5)
                Case 6
                    Button7.Visible = True
                    Button7.Text = GSXMenu.MenuItems(6)
                Case 7
                    Button8.Visible = True
                    Button8.Text = GSXMenu.MenuItems(7)
                Case 8
                    Button9.Visible = True
                    Button9.Text = GSXMenu.MenuItems(8)
                Case 9
                    Button10.Visible = True
                    Button10.Text = GSXMenu.MenuItems(9)
            End Select
        Next
        ' Hides the buttons past the item count. For example, a count of 4 runs i from 4 to 10 and
        ' hides Button5 through Button10, and i = 10 matches no case. A count of 0 hides all ten,
        ' and a count of 10 or more skips this step.
        If GSXMenu.MenuItemCount < 10 Then

            For i As Integer = GSXMenu.MenuItemCount To 10
                Select Case i
                    Case 0
                        Button1.Visible = False
                    Case 1
                        Button2.Visible = False
                    Case 2
                        Button3.Visible = False
                    Case 3
                        Button4.Visible = False
                    Case 4
                        Button5.Visible = False
                    Case 5
                        Button6.Visible = False
                    Case 6
                        Button7.Visible = False
                    Case 7
                        Button8.Visible = False
                    Case 8
                        Button9.Visible = False
                    Case 9
                        Button10.Visible = False
                End Select

            Next
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Sends the digit that matches the button's position in the menu. ClearButtonText also
        ' blanks Label1, which is not refilled until the next TimerMain tick finds items.
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D1, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D2, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D3, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D4, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D5, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D6, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button7_Click(sender As Object, e As EventArgs) Handles Button7.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D7, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button8_Click(sender As Object, e As EventArgs) Handles Button8.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D8, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button9_Click(sender As Object, e As EventArgs) Handles Button9.Click
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D9, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    Private Sub Button10_Click(sender As Object, e As EventArgs) Handles Button10.Click
        ' The tenth position is selected with the 0 key, not with a two-digit number.
        FSUIPC.FSUIPCConnection.SendKeyToFS(Keys.D0, Me.ParentForm)
        ClearButtonText()
        GSXButtons()

    End Sub

    ''' <summary>
    ''' Runs every 1000 ms once connected. A menu with zero items clears all texts, hides every
    ''' button and resets the label to Show. A failed read closes the connection, hides every button
    ''' and hands back to TimerConnection.
    ''' </summary>
    Private Sub TimerMain_Tick(sender As Object, e As EventArgs) Handles TimerMain.Tick
        Try
            ' The buttons are redrawn only when IsMenu is true. The prompt and the Hide caption
            ' depend only on the item count.
            GSXMenu.RefreshData()
            If GSXMenu.IsMenu Then
                GSXButtons()
            End If
            If GSXMenu.MenuItemCount > 0 Then
                ' A second refresh comes before the prompt is read. The zero-count check below
                ' therefore sees this newer snapshot when there are items, and the first snapshot
                ' otherwise.
                GSXMenu.RefreshData()
                Label1.Text = GSXMenu.MenuPromptText
                Button11.Text = "Hide GSX Menu"
            End If
            If GSXMenu.MenuItemCount = 0 Then
                ClearButtonText()
                HideButton()
                Button11.Text = "Show GSX Menu"
            End If
        Catch
            ' Only visibility is reset here. Button texts and the prompt label keep their last
            ' values until the next clear.
            FSUIPC.FSUIPCConnection.Close()
            HideButton()
            TimerMain.Stop()
            TimerConnection.Start()
            ToolStripStatusLabel1.Text = "Disconnected"
        End Try

    End Sub
    ''' <summary>
    ''' Blanks all ten captions and the prompt but leaves visibility alone. When a click clears and
    ''' then redraws, buttons past the new item count are hidden by GSXButtons, and buttons within
    ''' it get fresh text.
    ''' </summary>
    Public Sub ClearButtonText()
        Button1.Text = ""
        Button2.Text = ""
        Button3.Text = ""
        Button4.Text = ""
        Button5.Text = ""
        Button6.Text = ""
        Button7.Text = ""
        Button8.Text = ""
        Button9.Text = ""
        Button10.Text = ""
        Label1.Text = ""
    End Sub
    ''' <summary>
    ''' Changes visibility only and leaves captions as they are. Form load, the zero-item poll and a
    ''' failed poll all use this.
    ''' </summary>
    Public Sub HideButton()
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False
        Button6.Visible = False
        Button7.Visible = False
        Button8.Visible = False
        Button9.Visible = False
        Button10.Visible = False
    End Sub

End Class
