' Edits an algorithmic order profile in a dialog. Assigning CustomProperties loads each indexed
' property of the AlgorithmicOrderProperties object into the form's controls. Closing with OK
' writes back only the values that differ and records this in HasChanges. AOShortName must be set
' before CustomProperties, because loading reads its length to limit the instance number. The mode
' combo box is kept in the "AOMode" application setting rather than in the properties, and its
' selection enables or disables the quantity and overfill controls. Each price is entered either
' as a tick offset in a numeric box or as a price in a text box checked against PRICE_PATTERN.
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports CQGAlgorithmicOrderBuilder
Imports CQGAlgorithmicOrderBuilder.modAlgorithmicOrderHelper
Imports CQGAlgorithmicOrderBuilder.modConstantsAndEnums

''' <summary>
''' Properties are addressed by fixed index: 0 symbol, 1 quantity, 2 side, 3 order type, 4 and 5
''' limit price and its ticks flag, 6 and 7 stop price and its ticks flag, 8 go to market on reject,
''' 9 respect partial fills, 10 process overfills; Initialize and the closing handler must use the
''' same map.
''' </summary>
Public Class dlgProfileManager
    Implements ICustomProperties

    ''' <summary>
    ''' Optional sign, then an optional run of digits followed by a dot, then at least one digit:
    ''' "1.25", "-.5" and "+3" match, while "1." and an empty box do not.
    ''' </summary>
    Private Const PRICE_PATTERN As String = "^[+-]?([0-9]*[.])?[0-9]+$"

    Private m_AOShortName As String
    ''' <summary>
    ''' Stays Nothing until the caller assigns it; Initialize reports and closes the dialog if it is
    ''' still Nothing when loading.
    ''' </summary>
    Private m_CustomProperties As AlgorithmicOrderProperties = Nothing
    ''' <summary>
    ''' Set to True by the closing handler as soon as any control differs from the value it was
    ''' loaded from.
    ''' </summary>
    Private m_HasChanges As Boolean = False

    Public WriteOnly Property AOShortName As String Implements ICustomProperties.AOShortName
        Set(value As String)
            m_AOShortName = value
        End Set
    End Property

    Public Property CustomProperties As AlgorithmicOrderProperties Implements ICustomProperties.CustomProperties
        Get
            Return m_CustomProperties
        End Get
        Set(value As AlgorithmicOrderProperties)
            m_CustomProperties = value
            ' Every assignment reloads all controls from the new object, so AOShortName has to be
            ' assigned first or the instance step fails.
            Initialize()
        End Set
    End Property

    Public ReadOnly Property HasChanges As Boolean Implements ICustomProperties.HasChanges
        Get
            Return m_HasChanges
        End Get
    End Property

    ''' <summary>
    ''' Compares each control with the property it was loaded from and writes back only differences;
    ''' string comparisons pass False for ignoreCase, so a change of letter case alone counts as a
    ''' change.
    ''' </summary>
    Private Sub dlgProfileManager_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Only a close by the OK button, which sets DialogResult to OK, reaches the comparisons
            ' below, whatever CloseReason the runtime gives. Cancel sets DialogResult to No and the
            ' close box to Cancel, so both skip them; Cancel does not cause validation, so it works
            ' even while a price box is invalid.
            If DialogResult <> Windows.Forms.DialogResult.OK Then Exit Sub

            ' instance property
            If Me.m_CustomProperties.Instance <> Me.nudInstance.Value Then
                Me.m_CustomProperties.Instance = Me.nudInstance.Value
                m_HasChanges = True
            End If

            ' The mode index goes to the "AOMode" application setting, not into
            ' m_CustomProperties.
            If Me.cmbOPOType.SelectedIndex <> modAlgorithmicOrderHelper.GetAoModeSetting() Then
                modAlgorithmicOrderHelper.UpdateAppSettings("AOMode", Me.cmbOPOType.SelectedIndex)
                m_HasChanges = True
            End If

            Dim temp As AlgorithmicOrderProperty = Me.m_CustomProperties.AlgoOrderProperty(0)
            ' The symbol is normalised before comparing, so " es " typed in the box is stored as
            ' "ES".
            Dim curValue As String = Me.txtSymbol.Text.Trim().ToUpper()
            If String.Compare(temp.DefValue, curValue, False) <> 0 Then
                temp.DefValue = curValue
                m_HasChanges = True
            End If

            ' quantity property
            If Me.nudQuantity.Enabled Then

                temp = Me.m_CustomProperties.AlgoOrderProperty(1)
                If temp.DefValue <> Me.nudQuantity.Value Then
                    temp.DefValue = Me.nudQuantity.Value
                    m_HasChanges = True
                End If
            End If


            ' side property
            temp = Me.m_CustomProperties.AlgoOrderProperty(2)
            ' For side and order type, Unit holds the chosen entry while DefValue keeps the
            ' semicolon list of choices, so only Unit is written here.
            If String.Compare(temp.Unit, Me.cmbSide.Text, False) <> 0 Then
                temp.Unit = Me.cmbSide.Text
                m_HasChanges = True
            End If

            ' order type property
            temp = Me.m_CustomProperties.AlgoOrderProperty(3)
            If String.Compare(temp.Unit, Me.cmbType.Text, False) <> 0 Then
                temp.Unit = Me.cmbType.Text
                m_HasChanges = True
            End If

            Dim curPriceValue As String
            ' limit price property
            temp = Me.m_CustomProperties.AlgoOrderProperty(4)
            ' In ticks mode the numeric offset is stored as text, e.g. 3 becomes "3"; otherwise
            ' the raw text of the price box is stored.
            curPriceValue = TypedIIf(Of String)(cbTicks_LimitPrice.Checked, CStr(Me.nudLimitPrice.Value), Me.tbLimitPrice.Text)
            If String.Compare(temp.DefValue, curPriceValue, False) <> 0 Then
                temp.DefValue = curPriceValue
                m_HasChanges = True
            End If

            ' limit price offset in ticks property
            temp = Me.m_CustomProperties.AlgoOrderProperty(5)
            ' The flag is stored in DefValue and converted with CType, so DefValue must hold
            ' something convertible to Boolean or the catch below reports it.
            If cbTicks_LimitPrice.Checked <> CType(temp.DefValue, Boolean) Then
                temp.DefValue = cbTicks_LimitPrice.Checked
                m_HasChanges = True
            End If

            ' stop price property
            temp = Me.m_CustomProperties.AlgoOrderProperty(6)
            curPriceValue = TypedIIf(Of String)(cbTicks_StopPrice.Checked, CStr(Me.nudStopPrice.Value), Me.tbStopPrice.Text)
            If String.Compare(temp.DefValue, curPriceValue, False) <> 0 Then
                temp.DefValue = curPriceValue
                m_HasChanges = True
            End If

            ' stop price offset in ticks property
            temp = Me.m_CustomProperties.AlgoOrderProperty(7)
            If cbTicks_StopPrice.Checked <> CType(temp.DefValue, Boolean) Then
                temp.DefValue = cbTicks_StopPrice.Checked
                m_HasChanges = True
            End If

            ' go to market on reject property
            temp = Me.m_CustomProperties.AlgoOrderProperty(8)
            If cbGoToMarketOnReject.Checked <> CType(temp.DefValue, Boolean) Then
                temp.DefValue = cbGoToMarketOnReject.Checked
                m_HasChanges = True
            End If

            ' respect partial fills property
            temp = Me.m_CustomProperties.AlgoOrderProperty(9)
            If cbRespectPartialFills.Checked <> CType(temp.DefValue, Boolean) Then
                temp.DefValue = cbRespectPartialFills.Checked
                m_HasChanges = True
            End If

            ' ProcessOverfills property
            temp = Me.m_CustomProperties.AlgoOrderProperty(10)
            If cbProcessOverFills.Checked <> CType(temp.DefValue, Boolean) Then
                temp.DefValue = cbProcessOverFills.Checked
                m_HasChanges = True
            End If

            If m_HasChanges AndAlso e.CloseReason = CloseReason.UserClosing AndAlso
                    Not e.Cancel AndAlso DialogResult = Windows.Forms.DialogResult.Cancel Then
                DialogResult = MessageBox.Show("Do you want to save properties before closing?", Name, MessageBoxButtons.YesNo,
                                MessageBoxIcon.Question)
            Else
                ' The caller can read the result: Yes when any property or the mode setting
                ' changed, Ignore when nothing did.
                DialogResult = TypedIIf(Of System.Windows.Forms.DialogResult)(m_HasChanges, Windows.Forms.DialogResult.Yes, Windows.Forms.DialogResult.Ignore)
            End If
        Catch ex As Exception
            ' The close itself is not cancelled, so properties written before the failing step
            ' keep their new values.
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the limit price between the tick box and the price text box.
    ''' </summary>
    Private Sub cbTicks_LimitPrice_CheckedChanged(sender As Object, e As EventArgs) Handles cbTicks_LimitPrice.CheckedChanged
        Try
            updateLimitPriceControlsVisibility()
        Catch ex As Exception
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Switches the stop price between the tick box and the price text box.
    ''' </summary>
    Private Sub cbTicks_StopPrice_CheckedChanged(sender As Object, e As EventArgs) Handles cbTicks_StopPrice.CheckedChanged
        Try
            updateStopPriceControlsVisibility()
        Catch ex As Exception
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

    Private Sub cmbOPOType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbOPOType.SelectedIndexChanged
        Try
            ' Mode index 0 allows overfill processing but no quantity; any higher index allows
            ' quantity but not overfill processing.
            nudQuantity.Enabled = cmbOPOType.SelectedIndex > 0
            cbProcessOverFills.Enabled = cmbOPOType.SelectedIndex < 1
        Catch ex As Exception
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

    Private Sub cbProcessOverFills_CheckedChanged(sender As Object, e As EventArgs) Handles cbProcessOverFills.CheckedChanged
        Try
            ' Processing overfills locks the partial fills option at its current checked state.
            cbRespectPartialFills.Enabled = Not cbProcessOverFills.Checked
        Catch ex As Exception
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Fills every control from m_CustomProperties. The ticks flags are read before their prices,
    ''' and the mode before the quantity, because each later step depends on the earlier one. Any
    ''' exception stops loading at that point and is reported, leaving later controls as they were.
    ''' </summary>
    Private Sub Initialize()
        Try
            Dim temp As AlgorithmicOrderProperty

            If m_CustomProperties Is Nothing Then
                frmMain.ProcessMessage("There are no properties.", eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
                Me.Close()
                Exit Sub
            End If

            ' Example: a short name of 3 characters with instance 7 gives 3 + 1 = 4, so the box is
            ' enabled with a maximum of 10^1 - 1 = 9. With instance 12 the length is 5, so the box
            ' is disabled and the maximum becomes 12.
            With Me.nudInstance
                ' disable changing the instance when the app's name + instance is greater than 4 symbols length
                .Enabled = Me.m_AOShortName.Length + CStr(Me.m_CustomProperties.Instance).Length <= 4
                ' A longer instance, which can't be changed, stays within the range so it is shown and kept.
                .Maximum = CDec(Math.Max(Math.Pow(10.0, 4 - Me.m_AOShortName.Length) - 1, Me.m_CustomProperties.Instance))
                .Value = CInt(Me.m_CustomProperties.Instance)
            End With

            With Me.cmbOPOType
                .Items.Clear()
                For Each itm As String In System.Enum.GetNames(GetType(OPO_AlgorithmicOrder.eOPOType))
                    ' Underscores in the enum names are shown as spaces. The position in the list
                    ' is the index stored in "AOMode", so item order follows the enum.
                    .Items.Add(itm.Replace("_", Space(1)))
                Next
                ' Setting the index raises SelectedIndexChanged, which enables or disables the
                ' quantity box before the quantity step below checks it.
                .SelectedIndex = GetAoModeSetting()
            End With

            ' symbol property
            temp = Me.m_CustomProperties.AlgoOrderProperty(0)
            Me.txtSymbol.Text = temp.DefValue

            If Me.nudQuantity.Enabled Then
                temp = Me.m_CustomProperties.AlgoOrderProperty(1)
                ' Quantity is loaded only in modes that enable it; otherwise the box keeps its
                ' previous value.
                Me.nudQuantity.Value = CDec(temp.DefValue)
            End If

            ' side property
            temp = Me.m_CustomProperties.AlgoOrderProperty(2)
            ' DefValue holds the choices separated by semicolons and Unit the one to select, e.g.
            ' "Buy;Sell" with Unit "Sell".
            InitCombobox(Me.cmbSide, temp.DefValue.Split(";"c), temp.Unit)

            ' order type property
            temp = Me.m_CustomProperties.AlgoOrderProperty(3)
            InitCombobox(Me.cmbType, temp.DefValue.Split(";"c), temp.Unit)

            ' limit price ticks property
            temp = Me.m_CustomProperties.AlgoOrderProperty(5)
            ' Read before the price because AlgorithmicOrderPrice is built with this flag.
            cbTicks_LimitPrice.Checked = CType(temp.DefValue, Boolean)

            Dim RealPrice As AlgorithmicOrderPrice
            ' limit price property
            temp = Me.m_CustomProperties.AlgoOrderProperty(4)
            RealPrice = New AlgorithmicOrderPrice(temp.DefValue, cbTicks_LimitPrice.Checked)

            ' The range is set before Value is assigned, because a value outside the range raises
            ' an exception that would end loading.
            nudLimitPrice.Maximum = 9999
            nudLimitPrice.Minimum = -9999
            ' Called directly because CheckedChanged fires only when the flag actually changes, so
            ' an unchanged flag would not update visibility.
            updateLimitPriceControlsVisibility()
            tbLimitPrice.Regex = New Regex(PRICE_PATTERN)
            If cbTicks_LimitPrice.Checked Then
                nudLimitPrice.Value = CType(RealPrice.Value, Decimal)
                ' The hidden text box is given "0", a value that matches PRICE_PATTERN.
                Me.tbLimitPrice.Text = "0"
            Else
                nudLimitPrice.Value = Decimal.Zero
                ' In price mode the tick box is zeroed and the price text is shown as stored.
                tbLimitPrice.Text = RealPrice.Value
            End If

            ' stop price ticks property
            temp = Me.m_CustomProperties.AlgoOrderProperty(7)
            cbTicks_StopPrice.Checked = CType(temp.DefValue, Boolean)

            ' stop price property
            temp = Me.m_CustomProperties.AlgoOrderProperty(6)
            RealPrice = New AlgorithmicOrderPrice(temp.DefValue, cbTicks_StopPrice.Checked)
            nudStopPrice.Maximum = 9999
            nudStopPrice.Minimum = -9999
            updateStopPriceControlsVisibility()
            tbStopPrice.Regex = New Regex(PRICE_PATTERN)
            If cbTicks_StopPrice.Checked Then
                ' Same handling as the limit price: tick value in the numeric box, "0" in the
                ' hidden text box.
                nudStopPrice.Value = CType(RealPrice.Value, Decimal)
                Me.tbStopPrice.Text = "0"
            Else
                nudStopPrice.Value = Decimal.Zero
                tbStopPrice.Text = RealPrice.Value
            End If

            ' go to market on reject property
            temp = Me.m_CustomProperties.AlgoOrderProperty(8)
            cbGoToMarketOnReject.Checked = CType(temp.DefValue, Boolean)

            ' respect partial fills property
            temp = Me.m_CustomProperties.AlgoOrderProperty(9)
            cbRespectPartialFills.Checked = CType(temp.DefValue, Boolean)

            ' process overfills property
            temp = Me.m_CustomProperties.AlgoOrderProperty(10)
            cbProcessOverFills.Checked = CType(temp.DefValue, Boolean)

        Catch ex As Exception
            frmMain.ProcessMessage(ex.Message, eLogLevel.vbLogError, eMessageAccessibilityLevel.vbShowMessageBox, 100)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces all items with curValues. With no selectedItem the first entry is selected, so
    ''' curValues must not be empty in that case.
    ''' </summary>
    Private Sub InitCombobox(ByRef curCombobox As ComboBox, curValues() As String, Optional selectedItem As Object = Nothing)
        If curCombobox IsNot Nothing Then
            With curCombobox
                .Items.Clear()
                For Each itm As String In curValues
                    .Items.Add(itm)
                Next
                If selectedItem Is Nothing Then
                    .SelectedIndex = 0
                Else
                    .SelectedItem = selectedItem
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Exactly one of the two limit price controls is visible at a time, following the ticks
    ''' checkbox.
    ''' </summary>
    Private Sub updateLimitPriceControlsVisibility()
        Me.nudLimitPrice.Visible = cbTicks_LimitPrice.Checked
        Me.tbLimitPrice.Visible = Not cbTicks_LimitPrice.Checked
    End Sub

    Private Sub updateStopPriceControlsVisibility()
        Me.nudStopPrice.Visible = cbTicks_StopPrice.Checked
        Me.tbStopPrice.Visible = Not cbTicks_StopPrice.Checked
    End Sub

    Private Sub tbLimitPrice_Validating(sender As Object, e As CancelEventArgs) Handles tbLimitPrice.Validating
        MyBase.OnValidating(e)
        ' Only the visible box is checked, so a hidden price box in ticks mode never blocks focus
        ' or the OK button; passing the check clears any earlier error mark.
        If Me.tbLimitPrice.Visible AndAlso Not Me.tbLimitPrice.Validate() Then
            e.Cancel = True
            errorProvider.SetError(Me.tbLimitPrice, "Invalid price")
        Else
            errorProvider.SetError(Me.tbLimitPrice, String.Empty)
        End If
    End Sub

    Private Sub tbStopPrice_Validating(sender As Object, e As CancelEventArgs) Handles tbStopPrice.Validating
        MyBase.OnValidating(e)
        ' Same rule as the limit price box: checked only while visible, with the error mark
        ' cleared once it passes.
        If Me.tbStopPrice.Visible AndAlso Not Me.tbStopPrice.Validate() Then
            e.Cancel = True
            errorProvider.SetError(Me.tbStopPrice, "Invalid price")
        Else
            errorProvider.SetError(Me.tbStopPrice, String.Empty)
        End If
    End Sub
#End Region

End Class
