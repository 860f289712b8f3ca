<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Traker
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Traker))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.btnOpenVApirep = New System.Windows.Forms.Button()
        Me.btnSendPirep = New System.Windows.Forms.Button()
        Me.btnCloseClick = New System.Windows.Forms.Button()
        Me.TxtMessages = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LblDistance = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.LblTime = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LblArrival = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LblDeparture = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbFlightType = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblCallsign = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnConnect = New System.Windows.Forms.Button()
        Me.btnTour = New System.Windows.Forms.Button()
        Me.btnSetting = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 1000
        '
        'btnOpenVApirep
        '
        Me.btnOpenVApirep.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnOpenVApirep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnOpenVApirep.Enabled = False
        Me.btnOpenVApirep.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnOpenVApirep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpenVApirep.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpenVApirep.Location = New System.Drawing.Point(336, 631)
        Me.btnOpenVApirep.Margin = New System.Windows.Forms.Padding(6)
        Me.btnOpenVApirep.Name = "btnOpenVApirep"
        Me.btnOpenVApirep.Size = New System.Drawing.Size(150, 44)
        Me.btnOpenVApirep.TabIndex = 33
        Me.btnOpenVApirep.Text = "VA pirep"
        Me.btnOpenVApirep.UseVisualStyleBackColor = False
        Me.btnOpenVApirep.Visible = False
        '
        'btnSendPirep
        '
        Me.btnSendPirep.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnSendPirep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendPirep.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSendPirep.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendPirep.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendPirep.Location = New System.Drawing.Point(10, 631)
        Me.btnSendPirep.Margin = New System.Windows.Forms.Padding(6)
        Me.btnSendPirep.Name = "btnSendPirep"
        Me.btnSendPirep.Size = New System.Drawing.Size(150, 44)
        Me.btnSendPirep.TabIndex = 32
        Me.btnSendPirep.Text = "Send"
        Me.btnSendPirep.UseVisualStyleBackColor = False
        '
        'btnCloseClick
        '
        Me.btnCloseClick.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnCloseClick.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCloseClick.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnCloseClick.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseClick.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseClick.Location = New System.Drawing.Point(336, 692)
        Me.btnCloseClick.Margin = New System.Windows.Forms.Padding(6)
        Me.btnCloseClick.Name = "btnCloseClick"
        Me.btnCloseClick.Size = New System.Drawing.Size(150, 44)
        Me.btnCloseClick.TabIndex = 31
        Me.btnCloseClick.Text = "Close"
        Me.btnCloseClick.UseVisualStyleBackColor = False
        '
        'TxtMessages
        '
        Me.TxtMessages.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.TxtMessages.Location = New System.Drawing.Point(8, 404)
        Me.TxtMessages.Margin = New System.Windows.Forms.Padding(6)
        Me.TxtMessages.Multiline = True
        Me.TxtMessages.Name = "TxtMessages"
        Me.TxtMessages.ReadOnly = True
        Me.TxtMessages.Size = New System.Drawing.Size(474, 146)
        Me.TxtMessages.TabIndex = 30
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 371)
        Me.Label10.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(129, 29)
        Me.Label10.TabIndex = 29
        Me.Label10.Text = "Messages"
        '
        'LblDistance
        '
        Me.LblDistance.AutoSize = True
        Me.LblDistance.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDistance.Location = New System.Drawing.Point(298, 313)
        Me.LblDistance.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblDistance.Name = "LblDistance"
        Me.LblDistance.Size = New System.Drawing.Size(93, 36)
        Me.LblDistance.TabIndex = 28
        Me.LblDistance.Text = "0 nm"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(4, 319)
        Me.Label13.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(139, 29)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "Distance:"
        '
        'LblTime
        '
        Me.LblTime.AutoSize = True
        Me.LblTime.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblTime.Location = New System.Drawing.Point(288, 267)
        Me.LblTime.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(157, 36)
        Me.LblTime.TabIndex = 26
        Me.LblTime.Text = "00:00:00"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(2, 277)
        Me.Label11.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(200, 29)
        Me.Label11.TabIndex = 25
        Me.Label11.Text = "Elapsed Time:"
        '
        'LblArrival
        '
        Me.LblArrival.AutoSize = True
        Me.LblArrival.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblArrival.Location = New System.Drawing.Point(328, 221)
        Me.LblArrival.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblArrival.Name = "LblArrival"
        Me.LblArrival.Size = New System.Drawing.Size(71, 36)
        Me.LblArrival.TabIndex = 24
        Me.LblArrival.Text = "----"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(2, 227)
        Me.Label8.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 29)
        Me.Label8.TabIndex = 23
        Me.Label8.Text = "Arrival:"
        '
        'LblDeparture
        '
        Me.LblDeparture.AutoSize = True
        Me.LblDeparture.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblDeparture.Location = New System.Drawing.Point(328, 175)
        Me.LblDeparture.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LblDeparture.Name = "LblDeparture"
        Me.LblDeparture.Size = New System.Drawing.Size(71, 36)
        Me.LblDeparture.TabIndex = 22
        Me.LblDeparture.Text = "----"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(2, 181)
        Me.Label7.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 29)
        Me.Label7.TabIndex = 21
        Me.Label7.Text = "Departure:"
        '
        'cbFlightType
        '
        Me.cbFlightType.BackColor = System.Drawing.SystemColors.MenuBar
        Me.cbFlightType.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbFlightType.FormattingEnabled = True
        Me.cbFlightType.Items.AddRange(New Object() {"", "ZENVATRO Adventures", "Gare IFR", "Virtual Airline (IVAO)", "Volo libero", "Search & Rescue", "Altro"})
        Me.cbFlightType.Location = New System.Drawing.Point(186, 121)
        Me.cbFlightType.Margin = New System.Windows.Forms.Padding(6)
        Me.cbFlightType.Name = "cbFlightType"
        Me.cbFlightType.Size = New System.Drawing.Size(296, 37)
        Me.cbFlightType.TabIndex = 20
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(4, 129)
        Me.Label9.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(170, 37)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Flight Type:"
        '
        'lblCallsign
        '
        Me.lblCallsign.Font = New System.Drawing.Font("Verdana", 15.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCallsign.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblCallsign.Location = New System.Drawing.Point(206, 60)
        Me.lblCallsign.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblCallsign.Name = "lblCallsign"
        Me.lblCallsign.Size = New System.Drawing.Size(212, 56)
        Me.lblCallsign.TabIndex = 18
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(246, 17)
        Me.Label6.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(134, 29)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "Welcome:"
        '
        'btnConnect
        '
        Me.btnConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.btnConnect.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnConnect.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnConnect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnConnect.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConnect.Location = New System.Drawing.Point(10, 565)
        Me.btnConnect.Margin = New System.Windows.Forms.Padding(6)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(476, 54)
        Me.btnConnect.TabIndex = 42
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.UseVisualStyleBackColor = False
        Me.btnConnect.Visible = False
        '
        'btnTour
        '
        Me.btnTour.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnTour.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTour.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnTour.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTour.Location = New System.Drawing.Point(10, 692)
        Me.btnTour.Margin = New System.Windows.Forms.Padding(6)
        Me.btnTour.Name = "btnTour"
        Me.btnTour.Size = New System.Drawing.Size(150, 44)
        Me.btnTour.TabIndex = 44
        Me.btnTour.Text = "Tour"
        Me.btnTour.UseVisualStyleBackColor = False
        '
        'btnSetting
        '
        Me.btnSetting.BackColor = System.Drawing.Color.Gold
        Me.btnSetting.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSetting.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSetting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSetting.Font = New System.Drawing.Font("Verdana", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSetting.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSetting.Location = New System.Drawing.Point(8, 120)
        Me.btnSetting.Margin = New System.Windows.Forms.Padding(6)
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.Size = New System.Drawing.Size(478, 615)
        Me.btnSetting.TabIndex = 45
        Me.btnSetting.Text = "Click to login"
        Me.btnSetting.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(8, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(116, 115)
        Me.PictureBox1.TabIndex = 34
        Me.PictureBox1.TabStop = False
        '
        'Traker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.HighlightText
        Me.ClientSize = New System.Drawing.Size(500, 750)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.btnConnect)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnOpenVApirep)
        Me.Controls.Add(Me.btnSendPirep)
        Me.Controls.Add(Me.btnCloseClick)
        Me.Controls.Add(Me.TxtMessages)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LblDistance)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LblTime)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LblArrival)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LblDeparture)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbFlightType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.lblCallsign)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnTour)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Traker"
        Me.Text = "IxteZo Ver 2.3.0"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents btnOpenVApirep As System.Windows.Forms.Button
    Friend WithEvents btnSendPirep As System.Windows.Forms.Button
    Friend WithEvents btnCloseClick As System.Windows.Forms.Button
    Friend WithEvents TxtMessages As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LblDistance As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents LblTime As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents LblArrival As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LblDeparture As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbFlightType As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents lblCallsign As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents btnTour As System.Windows.Forms.Button
    Friend WithEvents btnSetting As System.Windows.Forms.Button
End Class
