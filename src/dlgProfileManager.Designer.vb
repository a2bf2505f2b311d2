<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgProfileManager
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgProfileManager))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.nudInstance = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.cbTicks_StopPrice = New System.Windows.Forms.CheckBox()
        Me.nudStopPrice = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSymbol = New System.Windows.Forms.TextBox()
        Me.nudQuantity = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbTicks_LimitPrice = New System.Windows.Forms.CheckBox()
        Me.nudLimitPrice = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cmbSide = New System.Windows.Forms.ComboBox()
        Me.cmbType = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbGoToMarketOnReject = New System.Windows.Forms.CheckBox()
        Me.cbRespectPartialFills = New System.Windows.Forms.CheckBox()
        Me.lblOPOMode = New System.Windows.Forms.Label()
        Me.cmbOPOType = New System.Windows.Forms.ComboBox()
        Me.cbProcessOverFills = New System.Windows.Forms.CheckBox()
        Me.tbLimitPrice = New CQGAlgorithmicOrderBuilder.RegexTextBox()
        Me.tbStopPrice = New CQGAlgorithmicOrderBuilder.RegexTextBox()
        Me.errorProvider = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.nudInstance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudStopPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudLimitPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(148, 291)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(162, 29)
        Me.TableLayoutPanel1.TabIndex = 10
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.CausesValidation = False
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.No
        Me.btnCancel.Location = New System.Drawing.Point(230, 294)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(148, 294)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 23)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'nudInstance
        '
        Me.nudInstance.Location = New System.Drawing.Point(205, 7)
        Me.nudInstance.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.nudInstance.Name = "nudInstance"
        Me.nudInstance.Size = New System.Drawing.Size(77, 20)
        Me.nudInstance.TabIndex = 0
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label13.Location = New System.Drawing.Point(12, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(191, 13)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Algo order application instance :"
        '
        'cbTicks_StopPrice
        '
        Me.cbTicks_StopPrice.AutoSize = True
        Me.cbTicks_StopPrice.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cbTicks_StopPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbTicks_StopPrice.Location = New System.Drawing.Point(243, 189)
        Me.cbTicks_StopPrice.Name = "cbTicks_StopPrice"
        Me.cbTicks_StopPrice.Size = New System.Drawing.Size(67, 17)
        Me.cbTicks_StopPrice.TabIndex = 8
        Me.cbTicks_StopPrice.Text = "in ticks"
        Me.cbTicks_StopPrice.UseVisualStyleBackColor = True
        '
        'nudStopPrice
        '
        Me.nudStopPrice.Location = New System.Drawing.Point(160, 189)
        Me.nudStopPrice.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudStopPrice.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudStopPrice.Name = "nudStopPrice"
        Me.nudStopPrice.Size = New System.Drawing.Size(77, 20)
        Me.nudStopPrice.TabIndex = 7
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label14.Location = New System.Drawing.Point(80, 190)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(74, 13)
        Me.Label14.TabIndex = 9
        Me.Label14.Text = "Stop Price :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(99, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Symbol :"
        '
        'txtSymbol
        '
        Me.txtSymbol.Location = New System.Drawing.Point(160, 56)
        Me.txtSymbol.Name = "txtSymbol"
        Me.txtSymbol.Size = New System.Drawing.Size(142, 20)
        Me.txtSymbol.TabIndex = 1
        '
        'nudQuantity
        '
        Me.nudQuantity.Location = New System.Drawing.Point(160, 83)
        Me.nudQuantity.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
        Me.nudQuantity.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudQuantity.Name = "nudQuantity"
        Me.nudQuantity.Size = New System.Drawing.Size(77, 20)
        Me.nudQuantity.TabIndex = 2
        Me.nudQuantity.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label5.Location = New System.Drawing.Point(92, 85)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 13)
        Me.Label5.TabIndex = 20
        Me.Label5.Text = "Quantity :"
        '
        'cbTicks_LimitPrice
        '
        Me.cbTicks_LimitPrice.AutoSize = True
        Me.cbTicks_LimitPrice.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cbTicks_LimitPrice.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbTicks_LimitPrice.Location = New System.Drawing.Point(243, 165)
        Me.cbTicks_LimitPrice.Name = "cbTicks_LimitPrice"
        Me.cbTicks_LimitPrice.Size = New System.Drawing.Size(67, 17)
        Me.cbTicks_LimitPrice.TabIndex = 6
        Me.cbTicks_LimitPrice.Text = "in ticks"
        Me.cbTicks_LimitPrice.UseVisualStyleBackColor = True
        '
        'nudLimitPrice
        '
        Me.nudLimitPrice.Location = New System.Drawing.Point(160, 164)
        Me.nudLimitPrice.Maximum = New Decimal(New Integer() {999999999, 0, 0, 0})
        Me.nudLimitPrice.Minimum = New Decimal(New Integer() {999999999, 0, 0, -2147483648})
        Me.nudLimitPrice.Name = "nudLimitPrice"
        Me.nudLimitPrice.Size = New System.Drawing.Size(77, 20)
        Me.nudLimitPrice.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label6.Location = New System.Drawing.Point(80, 166)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(74, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "Limit Price :"
        '
        'cmbSide
        '
        Me.cmbSide.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSide.FormattingEnabled = True
        Me.cmbSide.Location = New System.Drawing.Point(160, 110)
        Me.cmbSide.Name = "cmbSide"
        Me.cmbSide.Size = New System.Drawing.Size(121, 21)
        Me.cmbSide.TabIndex = 3
        '
        'cmbType
        '
        Me.cmbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbType.FormattingEnabled = True
        Me.cmbType.Location = New System.Drawing.Point(161, 137)
        Me.cmbType.Name = "cmbType"
        Me.cmbType.Size = New System.Drawing.Size(121, 21)
        Me.cmbType.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(114, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Side :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(111, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Type :"
        '
        'cbGoToMarketOnReject
        '
        Me.cbGoToMarketOnReject.AutoSize = True
        Me.cbGoToMarketOnReject.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cbGoToMarketOnReject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbGoToMarketOnReject.Location = New System.Drawing.Point(12, 214)
        Me.cbGoToMarketOnReject.Name = "cbGoToMarketOnReject"
        Me.cbGoToMarketOnReject.Size = New System.Drawing.Size(161, 17)
        Me.cbGoToMarketOnReject.TabIndex = 9
        Me.cbGoToMarketOnReject.Text = "Go to market on reject :"
        Me.cbGoToMarketOnReject.UseVisualStyleBackColor = True
        '
        'cbRespectPartialFills
        '
        Me.cbRespectPartialFills.AutoSize = True
        Me.cbRespectPartialFills.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cbRespectPartialFills.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbRespectPartialFills.Location = New System.Drawing.Point(30, 237)
        Me.cbRespectPartialFills.Name = "cbRespectPartialFills"
        Me.cbRespectPartialFills.Size = New System.Drawing.Size(143, 17)
        Me.cbRespectPartialFills.TabIndex = 28
        Me.cbRespectPartialFills.Text = "Respect partial fills :"
        Me.cbRespectPartialFills.UseVisualStyleBackColor = True
        '
        'lblOPOMode
        '
        Me.lblOPOMode.AutoSize = True
        Me.lblOPOMode.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOPOMode.Location = New System.Drawing.Point(78, 35)
        Me.lblOPOMode.Name = "lblOPOMode"
        Me.lblOPOMode.Size = New System.Drawing.Size(76, 13)
        Me.lblOPOMode.TabIndex = 29
        Me.lblOPOMode.Text = "OPO Mode :"
        '
        'cmbOPOType
        '
        Me.cmbOPOType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbOPOType.FormattingEnabled = True
        Me.cmbOPOType.Location = New System.Drawing.Point(161, 33)
        Me.cmbOPOType.Name = "cmbOPOType"
        Me.cmbOPOType.Size = New System.Drawing.Size(143, 21)
        Me.cmbOPOType.TabIndex = 30
        '
        'cbProcessOverFills
        '
        Me.cbProcessOverFills.AutoSize = True
        Me.cbProcessOverFills.CheckAlign = System.Drawing.ContentAlignment.BottomRight
        Me.cbProcessOverFills.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.cbProcessOverFills.Location = New System.Drawing.Point(46, 260)
        Me.cbProcessOverFills.Name = "cbProcessOverFills"
        Me.cbProcessOverFills.Size = New System.Drawing.Size(127, 17)
        Me.cbProcessOverFills.TabIndex = 31
        Me.cbProcessOverFills.Text = "Process overfills :"
        Me.cbProcessOverFills.UseVisualStyleBackColor = True
        '
        'tbLimitPrice
        '
        Me.tbLimitPrice.Location = New System.Drawing.Point(160, 164)
        Me.tbLimitPrice.Name = "tbLimitPrice"
        Me.tbLimitPrice.Size = New System.Drawing.Size(77, 20)
        Me.tbLimitPrice.TabIndex = 1
        '
        'tbStopPrice
        '
        Me.tbStopPrice.Location = New System.Drawing.Point(160, 189)
        Me.tbStopPrice.Name = "tbStopPrice"
        Me.tbStopPrice.Size = New System.Drawing.Size(77, 20)
        Me.tbStopPrice.TabIndex = 1
        '
        'errorProvider
        '
        Me.errorProvider.ContainerControl = Me
        '
        'dlgProfileManager
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(316, 332)
        Me.Controls.Add(Me.cbProcessOverFills)
        Me.Controls.Add(Me.cmbOPOType)
        Me.Controls.Add(Me.lblOPOMode)
        Me.Controls.Add(Me.cbRespectPartialFills)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.cbGoToMarketOnReject)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cmbType)
        Me.Controls.Add(Me.cmbSide)
        Me.Controls.Add(Me.cbTicks_LimitPrice)
        Me.Controls.Add(Me.nudLimitPrice)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.nudQuantity)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.tbLimitPrice)
        Me.Controls.Add(Me.txtSymbol)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbTicks_StopPrice)
        Me.Controls.Add(Me.nudStopPrice)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.nudInstance)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.tbStopPrice)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgProfileManager"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " OPO Profile Manager"
        Me.TopMost = True
        CType(Me.nudInstance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudStopPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudQuantity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudLimitPrice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.errorProvider, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents nudInstance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cbTicks_StopPrice As System.Windows.Forms.CheckBox
    Friend WithEvents nudStopPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSymbol As System.Windows.Forms.TextBox
    Friend WithEvents nudQuantity As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbTicks_LimitPrice As System.Windows.Forms.CheckBox
    Friend WithEvents nudLimitPrice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbSide As System.Windows.Forms.ComboBox
    Friend WithEvents cmbType As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbGoToMarketOnReject As System.Windows.Forms.CheckBox
    Friend WithEvents cbRespectPartialFills As System.Windows.Forms.CheckBox
    Friend WithEvents lblOPOMode As System.Windows.Forms.Label
    Friend WithEvents cmbOPOType As System.Windows.Forms.ComboBox
    Friend WithEvents cbProcessOverFills As System.Windows.Forms.CheckBox
    Friend WithEvents tbLimitPrice As CQGAlgorithmicOrderBuilder.RegexTextBox
    Friend WithEvents tbStopPrice As CQGAlgorithmicOrderBuilder.RegexTextBox
    Friend WithEvents errorProvider As ErrorProvider

End Class
