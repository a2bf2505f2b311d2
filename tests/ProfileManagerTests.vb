''' <summary>
''' Drives the real profile dialog modally, the way the host opens it, and asserts what it shows,
''' what it accepts and what it writes back. Open sets the short name and the profile, then runs
''' each test's action from the Shown event, so the action works on live controls and must press OK
''' or Cancel to end ShowDialog. Ctl looks controls up by name and returns Object, so the actions
''' reach their properties by late binding. The mode choice is kept in the AOMode application
''' setting, which outlives any one dialog.
''' </summary>
Public Class ProfileManagerTests
    Public Sub New()
        ' xUnit builds a new instance for every test, so this puts every test in the first mode,
        ' even after Job3_ModeIsKeptInTheSettingAcrossOpens has written 1 to the configuration
        ' file.
        modAlgorithmicOrderHelper.UpdateAppSettings("AOMode", "0")
    End Sub

    Private Shared Function Field(defValue As String, Optional unit As String = "") As AlgorithmicOrderProperty
        Return New AlgorithmicOrderProperty With {.DefValue = defValue, .Unit = unit}
    End Function

    ''' <summary>The example's profile: limit price 5 ticks, stop price 4125.25 as text.</summary>
    Private Shared Function NewProfile(Optional instance As Integer = 2) As AlgorithmicOrderProperties
        Return New AlgorithmicOrderProperties(
            Field("ESZ6"), Field("3"), Field("Buy;Sell", "Buy"), Field("Limit;Stop;Market", "Limit"),
            Field("5"), Field("True"), Field("4125.25"), Field("False"),
            Field("False"), Field("True"), Field("False")) With {.Instance = instance}
    End Function

    ''' <summary>Opens the dialog as the host does; act runs once it is shown and must press a button.</summary>
    Private Shared Function Open(profile As AlgorithmicOrderProperties, act As Action(Of dlgProfileManager), Optional ByRef dialog As dlgProfileManager = Nothing) As DialogResult
        Dim dlg As New dlgProfileManager()
        ' The dialog is passed out through ByRef so a test can read HasChanges after ShowDialog
        ' has returned.
        dialog = dlg
        dlg.AOShortName = "OPO"
        dlg.CustomProperties = profile
        ' Shown is raised inside ShowDialog's modal loop, and only a button press ends that loop,
        ' so an action that presses neither button leaves ShowDialog waiting.
        AddHandler dlg.Shown, Sub() act(dlg)
        Return dlg.ShowDialog()
    End Function

    Private Shared Function Ctl(dialog As Form, name As String) As Object
        ' Searching all children reaches controls nested in containers; a misspelt name leaves the
        ' array empty, and taking element 0 then throws.
        Return dialog.Controls.Find(name, True)(0)
    End Function

    <Fact>
    Public Sub Job1_OpenShowsTheProfile()
        Dim seen As New List(Of Object)
        Open(NewProfile(), Sub(d)
                               For Each name As String In {"txtSymbol", "cmbOPOType", "cmbSide", "cmbType", "tbStopPrice"}
                                   seen.Add(Ctl(d, name).Text)
                               Next
                               seen.Add(Ctl(d, "cmbSide").Items.Count)
                               seen.Add(Ctl(d, "nudInstance").Enabled)
                               seen.Add(Ctl(d, "nudInstance").Value)
                               seen.Add(Ctl(d, "nudInstance").Maximum)
                               seen.Add(Ctl(d, "nudLimitPrice").Value)
                               seen.Add(Ctl(d, "nudLimitPrice").Visible)
                               seen.Add(Ctl(d, "tbLimitPrice").Visible)
                               seen.Add(Ctl(d, "tbStopPrice").Visible)
                               seen.Add(Ctl(d, "nudStopPrice").Visible)
                               seen.Add(Ctl(d, "cbGoToMarketOnReject").Checked)
                               seen.Add(Ctl(d, "cbRespectPartialFills").Checked)
                               seen.Add(Ctl(d, "cbProcessOverFills").Checked)
                               Ctl(d, "btnCancel").PerformClick()
                           End Sub)
        ' Item count 2 comes from "Buy;Sell". The NumericUpDown values are Decimal, so they are
        ' written as 2D, 9D and 5D to compare equal once boxed. Limit in ticks is True, so the
        ' limit shows in nudLimitPrice; stop in ticks is False, so the stop shows as text.
        Assert.Equal(New Object() {"ESZ6", "Fill Quantity", "Buy", "Limit", "4125.25", 2, True, 2D, 9D, 5D,
                                   True, False, True, False, False, True, False}, seen.ToArray())

        ' "OPO" and "12" are five symbols: the instance can't be changed, but it is shown and kept.
        Dim profile = NewProfile(12)
        Dim shown As Object() = Nothing
        Dim result = Open(profile, Sub(d)
                                       shown = {Ctl(d, "nudInstance").Enabled, Ctl(d, "nudInstance").Value, Ctl(d, "txtSymbol").Text}
                                       Ctl(d, "btnOK").PerformClick()
                                   End Sub)
        Assert.Equal(New Object() {False, 12D, "ESZ6"}, shown)
        ' Pressing OK without editing anything gives Ignore rather than Yes.
        Assert.Equal(DialogResult.Ignore, result)
        Assert.Equal(12, profile.Instance)
    End Sub

    <Fact>
    Public Sub Job3_ModeListsTheEnumAndPicksTheEditableBoxes()
        Dim seen As New List(Of Object)
        Open(NewProfile(), Sub(d)
                               Dim mode = Ctl(d, "cmbOPOType")
                               For Each item As Object In mode.Items
                                   seen.Add(item)
                               Next
                               For Each index As Integer In {1, 0}
                                   ' Fixed Quantity comes first, then Fill Quantity, so each
                                   ' switch really changes state: index 1 enables the quantity box
                                   ' and disables the overfill box, and index 0 does the reverse.
                                   mode.SelectedIndex = index
                                   seen.Add(Ctl(d, "nudQuantity").Enabled)
                                   seen.Add(Ctl(d, "cbProcessOverFills").Enabled)
                               Next
                               Ctl(d, "btnCancel").PerformClick()
                           End Sub)
        Assert.Equal(New Object() {"Fill Quantity", "Fixed Quantity", True, False, False, True}, seen.ToArray())
    End Sub

    <Fact>
    Public Sub Job4_PriceTextMustMatchThePatternAndTicksSwitchTheBox()
        Dim profile = NewProfile()
        Dim accepted As New List(Of Boolean)
        Dim visible As New List(Of Boolean)
        Dim result = Open(profile, Sub(d)
                                       Ctl(d, "cbTicks_LimitPrice").Checked = False
                                       visible.Add(Ctl(d, "tbLimitPrice").Visible)
                                       visible.Add(Ctl(d, "nudLimitPrice").Visible)
                                       Dim box = Ctl(d, "tbStopPrice")
                                       For Each text As String In {"-12.5", ".25", "+3", "12.", "1,5", ""}
                                           ' Focusing the text box each time makes it the control
                                           ' that is left when OK asks for focus.
                                           box.Focus()
                                           box.Text = text
                                           ' Leaving the box checks its text against the pattern,
                                           ' and Focus returns False when the move is refused. By
                                           ' the assertion below, "12." with a trailing dot, "1,5"
                                           ' with a comma and an empty box are refused.
                                           accepted.Add(Ctl(d, "btnOK").Focus())
                                       Next
                                       Ctl(d, "btnCancel").PerformClick()
                                   End Sub)
        Assert.Equal({True, False}, visible)
        Assert.Equal({True, True, True, False, False, False}, accepted)
        Assert.Equal(DialogResult.No, result)
        ' Cancel writes nothing back, even though the limit ticks box was unchecked during the
        ' edit.
        Assert.Equal("4125.25", profile.AlgoOrderProperty(6).DefValue)
    End Sub

    <Fact>
    Public Sub Job5_ProcessOverfillsLocksRespectPartialFills()
        Dim enabled As New List(Of Boolean)
        Open(NewProfile(), Sub(d)
                               For Each overfills As Boolean In {True, False}
                                   ' Both values are set in turn, so the assertion checks that
                                   ' respect partial fills is disabled and then enabled again.
                                   Ctl(d, "cbProcessOverFills").Checked = overfills
                                   enabled.Add(Ctl(d, "cbRespectPartialFills").Enabled)
                               Next
                               Ctl(d, "btnCancel").PerformClick()
                           End Sub)
        Assert.Equal({False, True}, enabled)
    End Sub

    <Fact>
    Public Sub Job6_CancelKeepsProfileAndMode()
        Dim profile = NewProfile()
        Dim dialog As dlgProfileManager = Nothing
        Dim result = Open(profile, Sub(d)
                                       Ctl(d, "txtSymbol").Text = "NQH6"
                                       Ctl(d, "cmbOPOType").SelectedIndex = 1
                                       Ctl(d, "btnCancel").PerformClick()
                                   End Sub, dialog)
        Assert.Equal(DialogResult.No, result)
        Assert.False(dialog.HasChanges)
        Assert.Equal("ESZ6", profile.AlgoOrderProperty(0).DefValue)
        ' Cancel leaves the saved mode alone, so a mode picked and then cancelled is not kept.
        Assert.Equal(0, modAlgorithmicOrderHelper.GetAoModeSetting())
    End Sub

    <Fact>
    Public Sub Job2_OkWritesChangesBackAndNoChangeGivesIgnore()
        Dim profile = NewProfile()
        Dim dialog As dlgProfileManager = Nothing
        Dim result = Open(profile, Sub(d)
                                       Ctl(d, "nudInstance").Value = 7
                                       ' The symbol is stored trimmed and upper-cased as "NQH6".
                                       ' For the side and type lists, the choice goes into Unit
                                       ' and the list of choices in DefValue is kept.
                                       Ctl(d, "txtSymbol").Text = " nqh6 "
                                       Ctl(d, "cmbSide").SelectedItem = "Sell"
                                       Ctl(d, "cmbType").SelectedItem = "Stop"
                                       Ctl(d, "nudLimitPrice").Value = -3
                                       ' The ticks flag for the stop is stored as "True" in field
                                       ' 7, and the stop value 8 goes into field 6 from the
                                       ' numeric box.
                                       Ctl(d, "cbTicks_StopPrice").Checked = True
                                       Ctl(d, "nudStopPrice").Value = 8
                                       Ctl(d, "cbGoToMarketOnReject").Checked = True
                                       Ctl(d, "cbProcessOverFills").Checked = True
                                       Ctl(d, "btnOK").PerformClick()
                                   End Sub, dialog)
        Assert.Equal(DialogResult.Yes, result)
        Assert.True(dialog.HasChanges)
        Assert.Equal(7, profile.Instance)
        Dim fields As New List(Of String)
        For i As Integer = 0 To 10
            fields.Add(profile.AlgoOrderProperty(i).DefValue & "|" & profile.AlgoOrderProperty(i).Unit)
        Next
        ' The quantity box is disabled in the first mode, so the quantity stays.
        Assert.Equal({"NQH6|", "3|", "Buy;Sell|Sell", "Limit;Stop;Market|Stop", "-3|", "True|", "8|", "True|",
                      "True|", "True|", "True|"}, fields)

        ' Reopening the profile that was just saved and pressing OK changes nothing, so the result
        ' is Ignore and HasChanges is False.
        result = Open(profile, Sub(d) Ctl(d, "btnOK").PerformClick(), dialog)
        Assert.Equal(DialogResult.Ignore, result)
        Assert.False(dialog.HasChanges)
    End Sub

    <Fact>
    Public Sub Job3_ModeIsKeptInTheSettingAcrossOpens()
        Dim profile = NewProfile()
        Open(profile, Sub(d)
                          Ctl(d, "cmbOPOType").SelectedIndex = 1
                          Ctl(d, "nudQuantity").Value = 9
                          Ctl(d, "btnOK").PerformClick()
                      End Sub)
        ' OK in the second mode saves index 1 to the setting, and the enabled quantity box writes
        ' 9 as "9" into field 1.
        Assert.Equal(1, modAlgorithmicOrderHelper.GetAoModeSetting())
        Assert.Equal("9", profile.AlgoOrderProperty(1).DefValue)

        Dim shown As String = Nothing
        Open(profile, Sub(d)
                          ' The new dialog reads the saved setting, so it opens in Fixed Quantity
                          ' and not in the default first mode.
                          shown = Ctl(d, "cmbOPOType").Text
                          Ctl(d, "btnCancel").PerformClick()
                      End Sub)
        Assert.Equal("Fixed Quantity", shown)
    End Sub

    <Fact>
    Public Sub Job7_NoProfileReportsOneMessageAndCloses()
        Dim output As New IO.StringWriter()
        Dim console As IO.TextWriter = System.Console.Out
        ' The dialog is built before the console is redirected, so only the message logged by
        ' assigning Nothing is captured.
        Dim dialog As New dlgProfileManager()
        System.Console.SetOut(output)
        Try
            dialog.AOShortName = "OPO"
            dialog.CustomProperties = Nothing
        Finally
            ' Finally puts the console back even if the setter throws, so later tests still write
            ' to the real console.
            System.Console.SetOut(console)
        End Try
        Assert.Equal("vbLogError: There are no properties." & Environment.NewLine, output.ToString())
        ' The dialog is disposed without ever being shown, which is how assigning no profile
        ' closes it.
        Assert.True(dialog.IsDisposed)
    End Sub
End Class
