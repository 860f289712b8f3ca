<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.FsUipcStatuslbl = New System.Windows.Forms.ToolStripStatusLabel()
        Me.LblTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TimeToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.StatusLblPilotId = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Menu = New System.Windows.Forms.MenuStrip()
        Me.SettingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdministrationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValidationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tmrGetDataFromFS = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTime = New System.Windows.Forms.Timer(Me.components)
        Me.cmbTour = New System.Windows.Forms.ComboBox()
        Me.cmbLegs = New System.Windows.Forms.ComboBox()
        Me.lblLegTour = New System.Windows.Forms.Label()
        Me.lblLegTourTag = New System.Windows.Forms.Label()
        Me.lblFltNumTour = New System.Windows.Forms.Label()
        Me.lblFltNumTourTag = New System.Windows.Forms.Label()
        Me.lblRouteTour = New System.Windows.Forms.Label()
        Me.lblArrTour = New System.Windows.Forms.Label()
        Me.lblDepTour = New System.Windows.Forms.Label()
        Me.lblRouteTourTag = New System.Windows.Forms.Label()
        Me.lblArrTourTag = New System.Windows.Forms.Label()
        Me.lblDepTourTag = New System.Windows.Forms.Label()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.TmrAcars = New System.Windows.Forms.Timer(Me.components)
        Me.btnSendLog = New System.Windows.Forms.Button()
        Me.btnStopLog = New System.Windows.Forms.Button()
        Me.btnStartLog = New System.Windows.Forms.Button()
        Me.lblAircraft = New System.Windows.Forms.Label()
        Me.lblAircraftTag = New System.Windows.Forms.Label()
        Me.lblTourTag = New System.Windows.Forms.Label()
        Me.lblLegTag = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblRemarkTag = New System.Windows.Forms.Label()
        Me.lblRemark = New System.Windows.Forms.Label()
        Me.StatusStrip1.SuspendLayout()
        Me.Menu.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FsUipcStatuslbl, Me.LblTime, Me.TimeToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.StatusLblPilotId})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 406)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(400, 22)
        Me.StatusStrip1.TabIndex = 5
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'FsUipcStatuslbl
        '
        Me.FsUipcStatuslbl.Name = "FsUipcStatuslbl"
        Me.FsUipcStatuslbl.Size = New System.Drawing.Size(45, 17)
        Me.FsUipcStatuslbl.Text = "FSUIPC"
        '
        'LblTime
        '
        Me.LblTime.Name = "LblTime"
        Me.LblTime.Size = New System.Drawing.Size(34, 17)
        Me.LblTime.Text = "Time"
        '
        'TimeToolStripStatusLabel1
        '
        Me.TimeToolStripStatusLabel1.Name = "TimeToolStripStatusLabel1"
        Me.TimeToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(37, 17)
        Me.ToolStripStatusLabel2.Text = "Pilot :"
        '
        'StatusLblPilotId
        '
        Me.StatusLblPilotId.Name = "StatusLblPilotId"
        Me.StatusLblPilotId.Size = New System.Drawing.Size(53, 17)
        Me.StatusLblPilotId.Text = "PilotIcao"
        '
        'Menu
        '
        Me.Menu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SettingsToolStripMenuItem, Me.AdministrationToolStripMenuItem, Me.ValidationToolStripMenuItem})
        Me.Menu.Location = New System.Drawing.Point(0, 0)
        Me.Menu.Name = "Menu"
        Me.Menu.Size = New System.Drawing.Size(400, 24)
        Me.Menu.TabIndex = 6
        Me.Menu.Text = "Menu"
        '
        'SettingsToolStripMenuItem
        '
        Me.SettingsToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SettingsToolStripMenuItem.Image = CType(resources.GetObject("SettingsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SettingsToolStripMenuItem.Name = "SettingsToolStripMenuItem"
        Me.SettingsToolStripMenuItem.Size = New System.Drawing.Size(87, 20)
        Me.SettingsToolStripMenuItem.Text = "Settings"
        '
        'AdministrationToolStripMenuItem
        '
        Me.AdministrationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetupToolStripMenuItem})
        Me.AdministrationToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AdministrationToolStripMenuItem.Name = "AdministrationToolStripMenuItem"
        Me.AdministrationToolStripMenuItem.Size = New System.Drawing.Size(109, 20)
        Me.AdministrationToolStripMenuItem.Text = "Administration"
        Me.AdministrationToolStripMenuItem.Visible = False
        '
        'SetupToolStripMenuItem
        '
        Me.SetupToolStripMenuItem.Name = "SetupToolStripMenuItem"
        Me.SetupToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.SetupToolStripMenuItem.Text = "TourGest Setup"
        '
        'ValidationToolStripMenuItem
        '
        Me.ValidationToolStripMenuItem.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ValidationToolStripMenuItem.Name = "ValidationToolStripMenuItem"
        Me.ValidationToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.ValidationToolStripMenuItem.Text = "Validation"
        Me.ValidationToolStripMenuItem.Visible = False
        '
        'tmrGetDataFromFS
        '
        '
        'tmrTime
        '
        Me.tmrTime.Enabled = True
        '
        'cmbTour
        '
        Me.cmbTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTour.FormattingEnabled = True
        Me.cmbTour.Location = New System.Drawing.Point(51, 28)
        Me.cmbTour.Name = "cmbTour"
        Me.cmbTour.Size = New System.Drawing.Size(318, 22)
        Me.cmbTour.TabIndex = 8
        '
        'cmbLegs
        '
        Me.cmbLegs.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbLegs.FormattingEnabled = True
        Me.cmbLegs.Location = New System.Drawing.Point(51, 56)
        Me.cmbLegs.Name = "cmbLegs"
        Me.cmbLegs.Size = New System.Drawing.Size(318, 22)
        Me.cmbLegs.TabIndex = 9
        '
        'lblLegTour
        '
        Me.lblLegTour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLegTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegTour.Location = New System.Drawing.Point(83, 55)
        Me.lblLegTour.Name = "lblLegTour"
        Me.lblLegTour.Size = New System.Drawing.Size(40, 16)
        Me.lblLegTour.TabIndex = 40
        '
        'lblLegTourTag
        '
        Me.lblLegTourTag.AutoSize = True
        Me.lblLegTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblLegTourTag.Location = New System.Drawing.Point(6, 56)
        Me.lblLegTourTag.Name = "lblLegTourTag"
        Me.lblLegTourTag.Size = New System.Drawing.Size(35, 14)
        Me.lblLegTourTag.TabIndex = 39
        Me.lblLegTourTag.Text = "Leg:"
        '
        'lblFltNumTour
        '
        Me.lblFltNumTour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblFltNumTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFltNumTour.Location = New System.Drawing.Point(292, 55)
        Me.lblFltNumTour.Name = "lblFltNumTour"
        Me.lblFltNumTour.Size = New System.Drawing.Size(77, 16)
        Me.lblFltNumTour.TabIndex = 38
        '
        'lblFltNumTourTag
        '
        Me.lblFltNumTourTag.AutoSize = True
        Me.lblFltNumTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFltNumTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblFltNumTourTag.Location = New System.Drawing.Point(187, 56)
        Me.lblFltNumTourTag.Name = "lblFltNumTourTag"
        Me.lblFltNumTourTag.Size = New System.Drawing.Size(99, 14)
        Me.lblFltNumTourTag.TabIndex = 37
        Me.lblFltNumTourTag.Text = "Flight Number:"
        '
        'lblRouteTour
        '
        Me.lblRouteTour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRouteTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouteTour.Location = New System.Drawing.Point(83, 109)
        Me.lblRouteTour.Name = "lblRouteTour"
        Me.lblRouteTour.Size = New System.Drawing.Size(286, 63)
        Me.lblRouteTour.TabIndex = 36
        '
        'lblArrTour
        '
        Me.lblArrTour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblArrTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrTour.Location = New System.Drawing.Point(292, 81)
        Me.lblArrTour.Name = "lblArrTour"
        Me.lblArrTour.Size = New System.Drawing.Size(77, 16)
        Me.lblArrTour.TabIndex = 35
        '
        'lblDepTour
        '
        Me.lblDepTour.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDepTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepTour.Location = New System.Drawing.Point(83, 81)
        Me.lblDepTour.Name = "lblDepTour"
        Me.lblDepTour.Size = New System.Drawing.Size(77, 16)
        Me.lblDepTour.TabIndex = 34
        '
        'lblRouteTourTag
        '
        Me.lblRouteTourTag.AutoSize = True
        Me.lblRouteTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRouteTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblRouteTourTag.Location = New System.Drawing.Point(6, 109)
        Me.lblRouteTourTag.Name = "lblRouteTourTag"
        Me.lblRouteTourTag.Size = New System.Drawing.Size(49, 14)
        Me.lblRouteTourTag.TabIndex = 33
        Me.lblRouteTourTag.Text = "Route:"
        '
        'lblArrTourTag
        '
        Me.lblArrTourTag.AutoSize = True
        Me.lblArrTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblArrTourTag.Location = New System.Drawing.Point(235, 82)
        Me.lblArrTourTag.Name = "lblArrTourTag"
        Me.lblArrTourTag.Size = New System.Drawing.Size(51, 14)
        Me.lblArrTourTag.TabIndex = 32
        Me.lblArrTourTag.Text = "Arrival:"
        '
        'lblDepTourTag
        '
        Me.lblDepTourTag.AutoSize = True
        Me.lblDepTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblDepTourTag.Location = New System.Drawing.Point(6, 82)
        Me.lblDepTourTag.Name = "lblDepTourTag"
        Me.lblDepTourTag.Size = New System.Drawing.Size(76, 14)
        Me.lblDepTourTag.TabIndex = 31
        Me.lblDepTourTag.Text = "Departure:"
        '
        'BackgroundWorker1
        '
        '
        'TmrAcars
        '
        '
        'btnSendLog
        '
        Me.btnSendLog.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnSendLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSendLog.Enabled = False
        Me.btnSendLog.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSendLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSendLog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendLog.Location = New System.Drawing.Point(262, 375)
        Me.btnSendLog.Name = "btnSendLog"
        Me.btnSendLog.Size = New System.Drawing.Size(115, 24)
        Me.btnSendLog.TabIndex = 122
        Me.btnSendLog.Text = "Send Log"
        Me.btnSendLog.UseVisualStyleBackColor = False
        '
        'btnStopLog
        '
        Me.btnStopLog.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnStopLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStopLog.Enabled = False
        Me.btnStopLog.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnStopLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStopLog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStopLog.Location = New System.Drawing.Point(141, 375)
        Me.btnStopLog.Name = "btnStopLog"
        Me.btnStopLog.Size = New System.Drawing.Size(115, 24)
        Me.btnStopLog.TabIndex = 121
        Me.btnStopLog.Text = "Stop Log"
        Me.btnStopLog.UseVisualStyleBackColor = False
        '
        'btnStartLog
        '
        Me.btnStartLog.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnStartLog.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnStartLog.Enabled = False
        Me.btnStartLog.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnStartLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStartLog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartLog.Location = New System.Drawing.Point(20, 375)
        Me.btnStartLog.Name = "btnStartLog"
        Me.btnStartLog.Size = New System.Drawing.Size(115, 24)
        Me.btnStartLog.TabIndex = 120
        Me.btnStartLog.Text = "Start Log"
        Me.btnStartLog.UseVisualStyleBackColor = False
        '
        'lblAircraft
        '
        Me.lblAircraft.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblAircraft.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAircraft.Location = New System.Drawing.Point(83, 29)
        Me.lblAircraft.Name = "lblAircraft"
        Me.lblAircraft.Size = New System.Drawing.Size(286, 16)
        Me.lblAircraft.TabIndex = 124
        '
        'lblAircraftTag
        '
        Me.lblAircraftTag.AutoSize = True
        Me.lblAircraftTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAircraftTag.ForeColor = System.Drawing.Color.Black
        Me.lblAircraftTag.Location = New System.Drawing.Point(6, 31)
        Me.lblAircraftTag.Name = "lblAircraftTag"
        Me.lblAircraftTag.Size = New System.Drawing.Size(56, 14)
        Me.lblAircraftTag.TabIndex = 123
        Me.lblAircraftTag.Text = "Aircraft:"
        '
        'lblTourTag
        '
        Me.lblTourTag.AutoSize = True
        Me.lblTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblTourTag.Location = New System.Drawing.Point(6, 31)
        Me.lblTourTag.Name = "lblTourTag"
        Me.lblTourTag.Size = New System.Drawing.Size(39, 14)
        Me.lblTourTag.TabIndex = 125
        Me.lblTourTag.Text = "Tour:"
        '
        'lblLegTag
        '
        Me.lblLegTag.AutoSize = True
        Me.lblLegTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegTag.ForeColor = System.Drawing.Color.Black
        Me.lblLegTag.Location = New System.Drawing.Point(10, 59)
        Me.lblLegTag.Name = "lblLegTag"
        Me.lblLegTag.Size = New System.Drawing.Size(35, 14)
        Me.lblLegTag.TabIndex = 126
        Me.lblLegTag.Text = "Leg:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbTour)
        Me.GroupBox1.Controls.Add(Me.lblLegTag)
        Me.GroupBox1.Controls.Add(Me.cmbLegs)
        Me.GroupBox1.Controls.Add(Me.lblTourTag)
        Me.GroupBox1.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Red
        Me.GroupBox1.Location = New System.Drawing.Point(12, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(382, 85)
        Me.GroupBox1.TabIndex = 127
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " - Select - "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblRemarkTag)
        Me.GroupBox2.Controls.Add(Me.lblRemark)
        Me.GroupBox2.Controls.Add(Me.lblAircraft)
        Me.GroupBox2.Controls.Add(Me.lblDepTourTag)
        Me.GroupBox2.Controls.Add(Me.lblArrTourTag)
        Me.GroupBox2.Controls.Add(Me.lblAircraftTag)
        Me.GroupBox2.Controls.Add(Me.lblRouteTourTag)
        Me.GroupBox2.Controls.Add(Me.lblDepTour)
        Me.GroupBox2.Controls.Add(Me.lblArrTour)
        Me.GroupBox2.Controls.Add(Me.lblRouteTour)
        Me.GroupBox2.Controls.Add(Me.lblLegTour)
        Me.GroupBox2.Controls.Add(Me.lblFltNumTourTag)
        Me.GroupBox2.Controls.Add(Me.lblLegTourTag)
        Me.GroupBox2.Controls.Add(Me.lblFltNumTour)
        Me.GroupBox2.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Red
        Me.GroupBox2.Location = New System.Drawing.Point(12, 118)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(382, 250)
        Me.GroupBox2.TabIndex = 128
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " - Flight Data - "
        '
        'lblRemarkTag
        '
        Me.lblRemarkTag.AutoSize = True
        Me.lblRemarkTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemarkTag.ForeColor = System.Drawing.Color.Black
        Me.lblRemarkTag.Location = New System.Drawing.Point(6, 184)
        Me.lblRemarkTag.Name = "lblRemarkTag"
        Me.lblRemarkTag.Size = New System.Drawing.Size(59, 14)
        Me.lblRemarkTag.TabIndex = 125
        Me.lblRemarkTag.Text = "Remark:"
        '
        'lblRemark
        '
        Me.lblRemark.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblRemark.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRemark.Location = New System.Drawing.Point(83, 183)
        Me.lblRemark.Name = "lblRemark"
        Me.lblRemark.Size = New System.Drawing.Size(286, 63)
        Me.lblRemark.TabIndex = 126
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 428)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnSendLog)
        Me.Controls.Add(Me.btnStopLog)
        Me.Controls.Add(Me.btnStartLog)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Menu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Menu
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Menu.ResumeLayout(False)
        Me.Menu.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents FsUipcStatuslbl As ToolStripStatusLabel
    Friend WithEvents LblTime As ToolStripStatusLabel
    Friend WithEvents TimeToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents StatusLblPilotId As ToolStripStatusLabel
    Friend WithEvents Menu As MenuStrip
    Friend WithEvents SettingsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents tmrGetDataFromFS As Timer
    Friend WithEvents tmrTime As Timer
    Friend WithEvents cmbTour As ComboBox
    Friend WithEvents cmbLegs As ComboBox
    Friend WithEvents lblLegTour As Label
    Friend WithEvents lblLegTourTag As Label
    Friend WithEvents lblFltNumTour As Label
    Friend WithEvents lblFltNumTourTag As Label
    Friend WithEvents lblRouteTour As Label
    Friend WithEvents lblArrTour As Label
    Friend WithEvents lblDepTour As Label
    Friend WithEvents lblRouteTourTag As Label
    Friend WithEvents lblArrTourTag As Label
    Friend WithEvents lblDepTourTag As Label
    Friend WithEvents AdministrationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents TmrAcars As Timer
    Friend WithEvents btnSendLog As Button
    Friend WithEvents btnStopLog As Button
    Friend WithEvents btnStartLog As Button
    Friend WithEvents lblAircraft As Label
    Friend WithEvents lblAircraftTag As Label
    Friend WithEvents ValidationToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetupToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents lblTourTag As Label
    Friend WithEvents lblLegTag As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents lblRemarkTag As Label
    Friend WithEvents lblRemark As Label
End Class
