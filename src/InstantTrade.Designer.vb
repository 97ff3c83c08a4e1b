<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class InstantTrade
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(InstantTrade))
        Me.DownloadButton = New System.Windows.Forms.Button()
        Me.AlDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DalDatePicker = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TitoloComboBox = New System.Windows.Forms.ComboBox()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.ExitButton = New System.Windows.Forms.Button()
        Me.AboutButton = New System.Windows.Forms.Button()
        Me.DataOHLCGraph = New ZedGraph.ZedGraphControl()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MovAveNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.InstTradeIndex2 = New System.Windows.Forms.TextBox()
        Me.InsTradeVar1 = New System.Windows.Forms.TextBox()
        Me.InsTradeVarP1 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.InstTradeIndex1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.InsTradeValue1 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.InsTradeValue2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.InsTradeVar2 = New System.Windows.Forms.TextBox()
        Me.InsTradeVarP2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.InsTradeValue3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.InsTradeVar3 = New System.Windows.Forms.TextBox()
        Me.InsTradeVarP3 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.InstTradeIndex3 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.DataMMGraph = New ZedGraph.ZedGraphControl()
        Me.StopStartInstantButton = New System.Windows.Forms.Button()
        Me.InsTradeChart1 = New System.Windows.Forms.PictureBox()
        Me.InsTradeChart2 = New System.Windows.Forms.PictureBox()
        Me.InsTradeChart3 = New System.Windows.Forms.PictureBox()
        CType(Me.MovAveNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InsTradeChart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InsTradeChart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.InsTradeChart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DownloadButton
        '
        Me.DownloadButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DownloadButton.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.DownloadButton.Location = New System.Drawing.Point(428, 12)
        Me.DownloadButton.Name = "DownloadButton"
        Me.DownloadButton.Size = New System.Drawing.Size(86, 49)
        Me.DownloadButton.TabIndex = 14
        Me.DownloadButton.Text = "Download and show hystorical data"
        Me.DownloadButton.UseVisualStyleBackColor = False
        '
        'AlDatePicker
        '
        Me.AlDatePicker.Location = New System.Drawing.Point(142, 64)
        Me.AlDatePicker.Name = "AlDatePicker"
        Me.AlDatePicker.Size = New System.Drawing.Size(176, 20)
        Me.AlDatePicker.TabIndex = 13
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(139, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Shows data to"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(139, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Shows data from"
        '
        'DalDatePicker
        '
        Me.DalDatePicker.Location = New System.Drawing.Point(142, 25)
        Me.DalDatePicker.Name = "DalDatePicker"
        Me.DalDatePicker.Size = New System.Drawing.Size(176, 20)
        Me.DalDatePicker.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(74, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Stock index"
        '
        'TitoloComboBox
        '
        Me.TitoloComboBox.FormattingEnabled = True
        Me.TitoloComboBox.Location = New System.Drawing.Point(15, 25)
        Me.TitoloComboBox.Name = "TitoloComboBox"
        Me.TitoloComboBox.Size = New System.Drawing.Size(121, 21)
        Me.TitoloComboBox.TabIndex = 8
        '
        'SaveButton
        '
        Me.SaveButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SaveButton.Location = New System.Drawing.Point(428, 64)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(86, 29)
        Me.SaveButton.TabIndex = 16
        Me.SaveButton.Text = "Save data"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'ExitButton
        '
        Me.ExitButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ExitButton.Location = New System.Drawing.Point(628, 47)
        Me.ExitButton.Name = "ExitButton"
        Me.ExitButton.Size = New System.Drawing.Size(89, 46)
        Me.ExitButton.TabIndex = 17
        Me.ExitButton.Text = "Exit"
        Me.ExitButton.UseVisualStyleBackColor = True
        '
        'AboutButton
        '
        Me.AboutButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AboutButton.Location = New System.Drawing.Point(628, 14)
        Me.AboutButton.Name = "AboutButton"
        Me.AboutButton.Size = New System.Drawing.Size(89, 29)
        Me.AboutButton.TabIndex = 18
        Me.AboutButton.Text = "About..."
        Me.AboutButton.UseVisualStyleBackColor = True
        '
        'DataOHLCGraph
        '
        Me.DataOHLCGraph.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataOHLCGraph.Location = New System.Drawing.Point(12, 374)
        Me.DataOHLCGraph.Name = "DataOHLCGraph"
        Me.DataOHLCGraph.ScrollGrace = 0.0R
        Me.DataOHLCGraph.ScrollMaxX = 0.0R
        Me.DataOHLCGraph.ScrollMaxY = 0.0R
        Me.DataOHLCGraph.ScrollMaxY2 = 0.0R
        Me.DataOHLCGraph.ScrollMinX = 0.0R
        Me.DataOHLCGraph.ScrollMinY = 0.0R
        Me.DataOHLCGraph.ScrollMinY2 = 0.0R
        Me.DataOHLCGraph.Size = New System.Drawing.Size(502, 258)
        Me.DataOHLCGraph.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(321, 9)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(98, 13)
        Me.Label4.TabIndex = 20
        Me.Label4.Text = "Moving average"
        '
        'MovAveNumericUpDown
        '
        Me.MovAveNumericUpDown.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MovAveNumericUpDown.Location = New System.Drawing.Point(324, 26)
        Me.MovAveNumericUpDown.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.MovAveNumericUpDown.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.MovAveNumericUpDown.Name = "MovAveNumericUpDown"
        Me.MovAveNumericUpDown.Size = New System.Drawing.Size(95, 20)
        Me.MovAveNumericUpDown.TabIndex = 22
        Me.MovAveNumericUpDown.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.MovAveNumericUpDown.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(523, 277)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(148, 13)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Instant trade stock index"
        '
        'InstTradeIndex2
        '
        Me.InstTradeIndex2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InstTradeIndex2.Location = New System.Drawing.Point(526, 293)
        Me.InstTradeIndex2.Name = "InstTradeIndex2"
        Me.InstTradeIndex2.Size = New System.Drawing.Size(191, 20)
        Me.InstTradeIndex2.TabIndex = 24
        '
        'InsTradeVar1
        '
        Me.InsTradeVar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVar1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVar1.ForeColor = System.Drawing.Color.ForestGreen
        Me.InsTradeVar1.Location = New System.Drawing.Point(601, 153)
        Me.InsTradeVar1.Name = "InsTradeVar1"
        Me.InsTradeVar1.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVar1.TabIndex = 37
        Me.InsTradeVar1.Text = "0"
        Me.InsTradeVar1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InsTradeVarP1
        '
        Me.InsTradeVarP1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVarP1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVarP1.ForeColor = System.Drawing.Color.ForestGreen
        Me.InsTradeVarP1.Location = New System.Drawing.Point(662, 153)
        Me.InsTradeVarP1.Name = "InsTradeVarP1"
        Me.InsTradeVarP1.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVarP1.TabIndex = 36
        Me.InsTradeVarP1.Text = "0"
        Me.InsTradeVarP1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(659, 137)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Var %"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(598, 137)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(60, 13)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Index var"
        '
        'InstTradeIndex1
        '
        Me.InstTradeIndex1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InstTradeIndex1.Location = New System.Drawing.Point(526, 114)
        Me.InstTradeIndex1.Name = "InstTradeIndex1"
        Me.InstTradeIndex1.Size = New System.Drawing.Size(191, 20)
        Me.InstTradeIndex1.TabIndex = 33
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(523, 98)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(148, 13)
        Me.Label10.TabIndex = 32
        Me.Label10.Text = "Instant trade stock index"
        '
        'InsTradeValue1
        '
        Me.InsTradeValue1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeValue1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeValue1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InsTradeValue1.Location = New System.Drawing.Point(526, 153)
        Me.InsTradeValue1.Name = "InsTradeValue1"
        Me.InsTradeValue1.Size = New System.Drawing.Size(69, 20)
        Me.InsTradeValue1.TabIndex = 40
        Me.InsTradeValue1.Text = "0"
        Me.InsTradeValue1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(523, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(59, 13)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Index val"
        '
        'InsTradeValue2
        '
        Me.InsTradeValue2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeValue2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeValue2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InsTradeValue2.Location = New System.Drawing.Point(526, 332)
        Me.InsTradeValue2.Name = "InsTradeValue2"
        Me.InsTradeValue2.Size = New System.Drawing.Size(69, 20)
        Me.InsTradeValue2.TabIndex = 46
        Me.InsTradeValue2.Text = "0"
        Me.InsTradeValue2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(523, 316)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 13)
        Me.Label7.TabIndex = 45
        Me.Label7.Text = "Index val"
        '
        'InsTradeVar2
        '
        Me.InsTradeVar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVar2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVar2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InsTradeVar2.Location = New System.Drawing.Point(601, 332)
        Me.InsTradeVar2.Name = "InsTradeVar2"
        Me.InsTradeVar2.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVar2.TabIndex = 44
        Me.InsTradeVar2.Text = "0"
        Me.InsTradeVar2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InsTradeVarP2
        '
        Me.InsTradeVarP2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVarP2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVarP2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InsTradeVarP2.Location = New System.Drawing.Point(662, 332)
        Me.InsTradeVarP2.Name = "InsTradeVarP2"
        Me.InsTradeVarP2.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVarP2.TabIndex = 43
        Me.InsTradeVarP2.Text = "0"
        Me.InsTradeVarP2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(659, 316)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Var %"
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(598, 316)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(60, 13)
        Me.Label12.TabIndex = 41
        Me.Label12.Text = "Index var"
        '
        'InsTradeValue3
        '
        Me.InsTradeValue3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeValue3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeValue3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.InsTradeValue3.Location = New System.Drawing.Point(526, 511)
        Me.InsTradeValue3.Name = "InsTradeValue3"
        Me.InsTradeValue3.Size = New System.Drawing.Size(69, 20)
        Me.InsTradeValue3.TabIndex = 55
        Me.InsTradeValue3.Text = "0"
        Me.InsTradeValue3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(523, 495)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(59, 13)
        Me.Label13.TabIndex = 54
        Me.Label13.Text = "Index val"
        '
        'InsTradeVar3
        '
        Me.InsTradeVar3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVar3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVar3.ForeColor = System.Drawing.Color.ForestGreen
        Me.InsTradeVar3.Location = New System.Drawing.Point(601, 511)
        Me.InsTradeVar3.Name = "InsTradeVar3"
        Me.InsTradeVar3.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVar3.TabIndex = 53
        Me.InsTradeVar3.Text = "0"
        Me.InsTradeVar3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InsTradeVarP3
        '
        Me.InsTradeVarP3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeVarP3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InsTradeVarP3.ForeColor = System.Drawing.Color.ForestGreen
        Me.InsTradeVarP3.Location = New System.Drawing.Point(662, 511)
        Me.InsTradeVarP3.Name = "InsTradeVarP3"
        Me.InsTradeVarP3.Size = New System.Drawing.Size(55, 20)
        Me.InsTradeVarP3.TabIndex = 52
        Me.InsTradeVarP3.Text = "0"
        Me.InsTradeVarP3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(659, 495)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 13)
        Me.Label14.TabIndex = 51
        Me.Label14.Text = "Var %"
        '
        'Label15
        '
        Me.Label15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(598, 495)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(60, 13)
        Me.Label15.TabIndex = 50
        Me.Label15.Text = "Index var"
        '
        'InstTradeIndex3
        '
        Me.InstTradeIndex3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InstTradeIndex3.Location = New System.Drawing.Point(526, 472)
        Me.InstTradeIndex3.Name = "InstTradeIndex3"
        Me.InstTradeIndex3.Size = New System.Drawing.Size(191, 20)
        Me.InstTradeIndex3.TabIndex = 48
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(523, 456)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(148, 13)
        Me.Label16.TabIndex = 47
        Me.Label16.Text = "Instant trade stock index"
        '
        'DataMMGraph
        '
        Me.DataMMGraph.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataMMGraph.Location = New System.Drawing.Point(12, 99)
        Me.DataMMGraph.Name = "DataMMGraph"
        Me.DataMMGraph.ScrollGrace = 0.0R
        Me.DataMMGraph.ScrollMaxX = 0.0R
        Me.DataMMGraph.ScrollMaxY = 0.0R
        Me.DataMMGraph.ScrollMaxY2 = 0.0R
        Me.DataMMGraph.ScrollMinX = 0.0R
        Me.DataMMGraph.ScrollMinY = 0.0R
        Me.DataMMGraph.ScrollMinY2 = 0.0R
        Me.DataMMGraph.Size = New System.Drawing.Size(502, 269)
        Me.DataMMGraph.TabIndex = 56
        '
        'StopStartInstantButton
        '
        Me.StopStartInstantButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.StopStartInstantButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StopStartInstantButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StopStartInstantButton.Location = New System.Drawing.Point(526, 12)
        Me.StopStartInstantButton.Name = "StopStartInstantButton"
        Me.StopStartInstantButton.Size = New System.Drawing.Size(89, 81)
        Me.StopStartInstantButton.TabIndex = 57
        Me.StopStartInstantButton.Text = "Stop Instant Trading"
        Me.StopStartInstantButton.UseVisualStyleBackColor = False
        '
        'InsTradeChart1
        '
        Me.InsTradeChart1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeChart1.Location = New System.Drawing.Point(526, 179)
        Me.InsTradeChart1.Name = "InsTradeChart1"
        Me.InsTradeChart1.Size = New System.Drawing.Size(190, 95)
        Me.InsTradeChart1.TabIndex = 58
        Me.InsTradeChart1.TabStop = False
        '
        'InsTradeChart2
        '
        Me.InsTradeChart2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeChart2.Location = New System.Drawing.Point(526, 358)
        Me.InsTradeChart2.Name = "InsTradeChart2"
        Me.InsTradeChart2.Size = New System.Drawing.Size(190, 95)
        Me.InsTradeChart2.TabIndex = 59
        Me.InsTradeChart2.TabStop = False
        '
        'InsTradeChart3
        '
        Me.InsTradeChart3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.InsTradeChart3.Location = New System.Drawing.Point(526, 537)
        Me.InsTradeChart3.Name = "InsTradeChart3"
        Me.InsTradeChart3.Size = New System.Drawing.Size(190, 95)
        Me.InsTradeChart3.TabIndex = 60
        Me.InsTradeChart3.TabStop = False
        '
        'InstantTrade
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(729, 644)
        Me.Controls.Add(Me.InsTradeChart3)
        Me.Controls.Add(Me.InsTradeChart2)
        Me.Controls.Add(Me.InsTradeChart1)
        Me.Controls.Add(Me.StopStartInstantButton)
        Me.Controls.Add(Me.DataMMGraph)
        Me.Controls.Add(Me.InsTradeValue3)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.InsTradeVar3)
        Me.Controls.Add(Me.InsTradeVarP3)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.InstTradeIndex3)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.InsTradeValue2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.InsTradeVar2)
        Me.Controls.Add(Me.InsTradeVarP2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.InsTradeValue1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.InsTradeVar1)
        Me.Controls.Add(Me.InsTradeVarP1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.InstTradeIndex1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.InstTradeIndex2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MovAveNumericUpDown)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.AboutButton)
        Me.Controls.Add(Me.ExitButton)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.DataOHLCGraph)
        Me.Controls.Add(Me.DownloadButton)
        Me.Controls.Add(Me.AlDatePicker)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.DalDatePicker)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TitoloComboBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(745, 682)
        Me.Name = "InstantTrade"
        Me.Text = "Mini instant Trading    -    ©2011 Paolo Verdi"
        CType(Me.MovAveNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InsTradeChart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InsTradeChart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.InsTradeChart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataOHLCGraph As ZedGraph.ZedGraphControl
    Friend WithEvents DownloadButton As System.Windows.Forms.Button
    Friend WithEvents AlDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DalDatePicker As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TitoloComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents ExitButton As System.Windows.Forms.Button
    Friend WithEvents AboutButton As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MovAveNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents InstTradeIndex2 As System.Windows.Forms.TextBox
    Friend WithEvents InsTradeVar1 As System.Windows.Forms.TextBox
    Friend WithEvents InsTradeVarP1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents InstTradeIndex1 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents InsTradeValue1 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents InsTradeValue2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents InsTradeVar2 As System.Windows.Forms.TextBox
    Friend WithEvents InsTradeVarP2 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents InsTradeValue3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents InsTradeVar3 As System.Windows.Forms.TextBox
    Friend WithEvents InsTradeVarP3 As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents InstTradeIndex3 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents DataMMGraph As ZedGraph.ZedGraphControl
    Friend WithEvents StopStartInstantButton As System.Windows.Forms.Button
    Friend WithEvents InsTradeChart1 As System.Windows.Forms.PictureBox
    Friend WithEvents InsTradeChart2 As System.Windows.Forms.PictureBox
    Friend WithEvents InsTradeChart3 As System.Windows.Forms.PictureBox

End Class
