Public Class Form1
    Dim pbGB As New PictureBox 'Creat A Picture Class Object
    Const DataNo As Integer = 100
    Dim WaveData(DataNo - 1) As Single, wInitialCode As Short
    Dim YS(1) As Single
    Dim wCfgCode As Short
    Dim wChNo As Short
    Dim dwCount As Integer
    Dim wTotalBoards As Short
    Dim wSelectBoard As Short
    Dim wRetVal As Short
    Dim Yadf, Yadf2 As Single
    Dim bClosing As Boolean
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        pbGB = New Windows.Forms.PictureBox 'create picture object

        'Set the parameters of the object
        With pbGB
            .Left = 40  'display x coordinate(pixel)
            .Top = 20   'display y coordinate（pixel）
            .Width = 400    'width
            .Height = 100   'height
        End With

        'Set background color
        pbGB.BackColor = Color.Gold

        'add crontrol
        Me.Controls.Add(pbGB)

        'Set the Visible is True
        pbGB.Show()

        wInitialCode = P100X_DriverInit(wTotalBoards)
        ' A nonzero code disables Active, so acquisition cannot start without the driver.
        If wInitialCode <> P100X_NoError Then
            MsgBox("Can not initial Driver!!!", MsgBoxStyle.OkOnly, "PCI1002 Card Error")
            btnActive.Enabled = False
        Else
            btnActive.Enabled = True
        End If
        tbxTotal.Text = wTotalBoards
        nudActive.Minimum = 0
        nudActive.Maximum = wTotalBoards - 1
        cbxJP1.SelectedIndex = 0
        cbxCardType.SelectedIndex = 0
        cbxChannel.SelectedIndex = 0
        lblNum.Text = Str(DataNo)
        YS(0) = 5
        YS(1) = -5

        wCfgCode = 0
    End Sub
    Private Sub cbxJP1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxJP1.SelectedIndexChanged
        Dim i As Integer
        cbxChannel.Items.Clear()
        ' Single-ended (index 0) gives channels 0-31, and differential (index 1) gives 0-15.
        For i = 0 To (2 - cbxJP1.SelectedIndex) * 16 - 1
            cbxChannel.Items.Add(i)
        Next
        cbxChannel.SelectedIndex = 0
    End Sub

    Private Sub cbxCardType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxCardType.SelectedIndexChanged
        cbxInput.Items.Clear()
        If cbxCardType.SelectedIndex = 0 Then
            cbxInput.Items.Add("-10   ~ 10")
            cbxInput.Items.Add("-5    ~ 5")
            cbxInput.Items.Add("-2.5  ~ 2.5")
            cbxInput.Items.Add("-1.25 ~ 1.25")
        Else
            cbxInput.Items.Add("-10   ~ 10")
            cbxInput.Items.Add("-1    ~ 1")
            cbxInput.Items.Add("-0.1  ~ 0.1")
            cbxInput.Items.Add("-0.01 ~ 0.01")
        End If
        cbxInput.SelectedIndex = 0
        cbxInput_SelectedIndexChanged(sender, e)
    End Sub
    Private Sub cbxInput_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxInput.SelectedIndexChanged
        ''change the limit of the Y axis of picture box according to the input range
        Dim Yadf As Single
        wCfgCode = cbxInput.SelectedIndex
        If cbxCardType.SelectedIndex = 0 Then
            ' Gives limits of 10, 5, 2.5 and 1.25, matching the list order.
            Yadf = 10 / 2 ^ cbxInput.SelectedIndex
        Else
            ' Gives limits of 10, 1, 0.1 and 0.01. The second card type adds 16 to the config
            ' code, so index 2 sends 18.
            Yadf = 10 / 10 ^ cbxInput.SelectedIndex
            wCfgCode = wCfgCode + 16
        End If
        lblYup.Text = Yadf
        lblYdown.Text = Yadf * -1
    End Sub

    Private Sub btnExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExit.Click
        P100X_DriverClose()
        Me.Close()
    End Sub
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing while acquiring ends the loop as Stop does and waits for it, so the loop does not
        ' draw on a closed form.
        If btnActive.Text = "Stop" Then
            bClosing = True
            btnActive.Text = "Active"
            e.Cancel = True
        End If
    End Sub
    Private Sub btnActive_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnActive.Click
        Dim event_handle, L As Integer
        Dim wRetVal As Object
        ' Clicking Stop re-enters this handler through DoEvents and only changes the text. The
        ' loop of the first call then sees it, leaves, and removes the interrupt.
        If btnActive.Text = "Stop" Then
            btnActive.Text = "Active"
            btnExit.Enabled = True
            Exit Sub
        End If
        ''*******Active the Board******
        If Val(nudActive.Text) > (Val(tbxTotal.Text) - 1) Or Val(nudActive.Text) < 0 Then
            MsgBox("Invalid Board Number,Please Retry!!!")
            Exit Sub
        End If
        If P100X_ActiveBoard(CShort(nudActive.Text)) <> P100X_NoError Then
            MsgBox("Can not Active Board")
            Exit Sub
        End If
        ' Creates an unnamed event that resets automatically and starts unsignalled.
        event_handle = CreateEvent(0, 0, 0, 0)
        If event_handle = 0 Then
            MsgBox("Create Event False!!!")
            Exit Sub
        End If
        ' Install Interrupt
        If P100X_IntInstall(event_handle, DataNo) <> P100X_NoError Then
            MsgBox("Install IRQ Error!!!")
            CloseHandle(event_handle)
            Exit Sub
        End If
        btnActive.Text = "Stop"
        ' Exit stays disabled while acquiring, so the driver is not closed under the running loop.
        btnExit.Enabled = False
        While btnActive.Text = "Stop"

            'Reset the event before starting the trigger
            ResetEvent(event_handle)
            wChNo = cbxChannel.SelectedIndex
            wRetVal = P100X_IntStartExTrigger(wChNo, wCfgCode)
            ' Waits in 0.5 second slices and pumps messages between them, so a Stop click can end
            ' the wait even if no trigger arrives.
            While btnActive.Text = "Stop" And WaitForSingleObject(event_handle, 500) <> WAIT_OBJECT_0  ' 0.5 sec   
                System.Windows.Forms.Application.DoEvents()
            End While
            'Stop Interrupt
            P100X_IntStop()
            ' The user may have pressed Stop during the wait, so the buffer is read only while
            ' still running.
            If btnActive.Text = "Stop" Then
                wRetVal = P100X_IntGetBufferF(DataNo, WaveData(0))  'get 100 data 
                If btnActive.Text = "Stop" Then
                    Dim wGraphics As System.Drawing.Graphics
                    Dim wPen As New Pen(Color.Red)
                    wGraphics = pbGB.CreateGraphics()
                    Dim wOldPoint As New PointF
                    Dim wNewPoint As New PointF
                    wGraphics.Clear(pbGB.BackColor)
                    'Initialize StartPoint
                    wOldPoint.X = 0
                    ' Maps a sample onto the 100-pixel-high box: the lower range limit lands at
                    ' Y=100 and the upper at Y=0. For a ±5 range, a sample of 2.5 gives 100 -
                    ' 7.5*100/10 = 25.
                    wOldPoint.Y = 100 - (WaveData(0) - Val(lblYdown.Text)) * 100 / (Val(lblYup.Text) - Val(lblYdown.Text))
                    For L = 1 To DataNo - 1
                        'Set EndPoint
                        wNewPoint.X = L * 4
                        wNewPoint.Y = 100 - (WaveData(L) - Val(lblYdown.Text)) * 100 / (Val(lblYup.Text) - Val(lblYdown.Text))

                        'Draw Line
                        wGraphics.DrawLine(wPen, wOldPoint.X, wOldPoint.Y, wNewPoint.X, wNewPoint.Y)

                        'Renew Startpoint
                        wOldPoint = wNewPoint
                        System.Windows.Forms.Application.DoEvents()

                    Next L
                    wPen.Dispose()
                    wGraphics.Dispose()
                End If
            End If
            System.Windows.Forms.Application.DoEvents()
        End While
        P100X_IntRemove()   'Force Remove Interrup 
        CloseHandle(event_handle)
        ' A close asked for while acquiring is carried out as Exit once the interrupt is removed.
        If bClosing Then btnExit_Click(sender, e)

    End Sub
End Class
