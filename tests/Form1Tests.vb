''' <summary>
''' UI tests for Form1 that open it, set its controls by name and check the resulting text, item
''' lists, sample data and button states. Open sets the board count in an environment variable
''' before it builds and shows the form. Run keeps a timer ticking during a blocking action. Each
''' tick closes one message box or clicks Stop, so acquisitions and dialogs end without a user. The
''' private WaveData field and module methods are reached by reflection rather than through the
''' form's public members.
''' </summary>
Public Class Form1Tests

    Private Shared Function Find(Of T As Control)(form As Form1, name As String) As T
        ' The search covers nested containers and takes the first match, so a missing name throws
        ' IndexOutOfRangeException and a control of another type fails the cast.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Runs action while a timer closes each message box it shows and clicks Stop on a running
    ''' acquisition, and returns the captions of the message boxes.
    ''' </summary>
    Private Shared Function Run(action As Action) As List(Of String)
        Dim captions As New List(Of String)
        Using timer As New Timer With {.Interval = 500}
            AddHandler timer.Tick,
                Sub()
                    ' Any open form other than a Form1 counts as a message box, and only one is
                    ' closed per tick.
                    Dim box = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) Not TypeOf f Is Form1)
                    If box IsNot Nothing Then
                        captions.Add(box.Text)
                        box.Close()
                    Else
                        ' Stop is clicked only on a tick with no box open, so a dialog shown
                        ' during acquisition is closed before the run is stopped.
                        For Each form In Application.OpenForms.OfType(Of Form1)()
                            Dim active = Find(Of Button)(form, "btnActive")
                            If active.Text = "Stop" Then active.PerformClick()
                        Next
                    End If
                End Sub
            ' The Windows Forms timer ticks on the UI thread, so ticks arrive only while the
            ' action pumps messages. Disposing it at the end of Using keeps it from firing into
            ' later tests.
            timer.Start()
            action()
        End Using
        Return captions
    End Function

    ''' <summary>Opens Form1 with the driver stand-in reporting the given number of boards.</summary>
    Private Shared Function Open(boards As Integer) As Form1
        ' The variable stays set for the whole process, so each Open overwrites the count that the
        ' previous one left.
        Environment.SetEnvironmentVariable("P100X_BOARDS", boards.ToString())
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    Private Shared Function Samples(form As Form1) As Single()
        ' If the field is renamed, GetField returns Nothing and this call throws
        ' NullReferenceException.
        Return CType(GetType(Form1).GetField("WaveData", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form), Single())
    End Function

    Private Shared Function Invoke(moduleName As String, method As String, ParamArray args As Object()) As Object
        ' The target is Nothing because the method is looked up as a shared or module member. Its
        ' boxed result is returned as is.
        Return GetType(Form1).Assembly.GetType(moduleName).GetMethod(method).Invoke(Nothing, args)
    End Function

    <Fact>
    Public Sub StartShowsTheDriversBoards()
        Using form = Open(2)
            Assert.Equal("2", Find(Of TextBox)(form, "tbxTotal").Text)
            Assert.True(Find(Of Button)(form, "btnActive").Enabled)
        End Using
        Dim noBoard As Form1 = Nothing
        ' With zero boards, opening the form shows exactly one message box. That form sits outside
        ' a Using, so it is disposed by hand.
        Assert.Single(Run(Sub() noBoard = Open(0)))
        Assert.False(Find(Of Button)(noBoard, "btnActive").Enabled)
        noBoard.Dispose()
    End Sub

    <Fact>
    Public Sub JP1SettingListsTheChannels()
        Using form = Open(1)
            Dim channels = Find(Of ComboBox)(form, "cbxChannel")
            ' JP1 index 1 lists channels 0 to 15, and index 0 lists 0 to 32 exclusive. Items are
            ' compared as boxed integers.
            Find(Of ComboBox)(form, "cbxJP1").SelectedIndex = 1
            Assert.Equal(Enumerable.Range(0, 16).Cast(Of Object), channels.Items.Cast(Of Object))
            Find(Of ComboBox)(form, "cbxJP1").SelectedIndex = 0
            Assert.Equal(Enumerable.Range(0, 32).Cast(Of Object), channels.Items.Cast(Of Object))
        End Using
    End Sub

    <Fact>
    Public Sub InputRangeFollowsCardType()
        Using form = Open(1)
            Dim input = Find(Of ComboBox)(form, "cbxInput")
            Find(Of ComboBox)(form, "cbxCardType").SelectedIndex = 1
            ' Item 3 of the input list changes with the card type: ±0.01 for type 1 and ±1.25 for
            ' type 0.
            Assert.Equal("-0.01 ~ 0.01", input.Items(3))
            input.SelectedIndex = 2
            Assert.Equal("0.1", Find(Of Label)(form, "lblYup").Text)
            Assert.Equal("-0.1", Find(Of Label)(form, "lblYdown").Text)
            Find(Of ComboBox)(form, "cbxCardType").SelectedIndex = 0
            Assert.Equal("-1.25 ~ 1.25", input.Items(3))
            input.SelectedIndex = 3
            Assert.Equal("-1.25", Find(Of Label)(form, "lblYdown").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ActiveReadsTheChannelAtItsRangeUntilStop()
        Using form = Open(1)
            Find(Of ComboBox)(form, "cbxCardType").SelectedIndex = 1
            Find(Of ComboBox)(form, "cbxInput").SelectedIndex = 1
            Find(Of ComboBox)(form, "cbxChannel").SelectedIndex = 3
            ' PerformClick blocks until Stop ends the loop. An empty caption list means no dialog
            ' appeared.
            Assert.Empty(Run(AddressOf Find(Of Button)(form, "btnActive").PerformClick))
            ' Channel 3 carries a 2 V wave, so the +/-1 V range clips it at its full scale.
            Assert.Equal(1.0F, Samples(form).Max())
            Assert.Equal(-1.0F, Samples(form).Min())
            ' After Stop, the button reads Active again and Exit is enabled.
            Assert.Equal("Active", Find(Of Button)(form, "btnActive").Text)
            Assert.True(Find(Of Button)(form, "btnExit").Enabled)
        End Using
        Using form = Open(1)
            Find(Of TextBox)(form, "tbxTotal").Text = "0"
            ' A total of 0 gives one message box and leaves every sample at zero.
            Assert.Single(Run(AddressOf Find(Of Button)(form, "btnActive").PerformClick))
            Assert.All(Samples(form), Sub(sample) Assert.Equal(0F, sample))
        End Using
        ' Closing the window while acquiring ends the loop, and the driver is closed after it.
        Dim closing = Open(1)
        Using timer As New Timer With {.Interval = 500}
            AddHandler timer.Tick, Sub()
                                       ' The timer stops itself first so that Close runs only
                                       ' once.
                                       timer.Stop()
                                       closing.Close()
                                   End Sub
            timer.Start()
            Find(Of Button)(closing, "btnActive").PerformClick()
        End Using
        ' A form shown with Show is disposed when it is closed.
        Assert.True(closing.IsDisposed)
        Assert.NotEqual(0S, CShort(Invoke("P100x", "P100X_ActiveBoard", 0S)))
        ' The event handle itself, not its variable's address, reaches CloseHandle.
        Assert.Equal(1, CInt(Invoke("Module1", "CloseHandle", Invoke("Module1", "CreateEvent", 0, 0, 0, 0))))
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        Dim form = Open(1)
        Find(Of Button)(form, "btnExit").PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
