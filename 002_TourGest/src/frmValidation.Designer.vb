<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValidation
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
        Me.dbGridPirep = New System.Windows.Forms.DataGridView()
        Me.lblAircraft = New System.Windows.Forms.Label()
        Me.lblAircraftTag = New System.Windows.Forms.Label()
        Me.lblPirepID = New System.Windows.Forms.Label()
        Me.lblPirepIDTag = New System.Windows.Forms.Label()
        Me.lblFltNumTour = New System.Windows.Forms.Label()
        Me.lblFltNumTourTag = New System.Windows.Forms.Label()
        Me.lblArrTour = New System.Windows.Forms.Label()
        Me.lblDepTour = New System.Windows.Forms.Label()
        Me.lblArrTourTag = New System.Windows.Forms.Label()
        Me.lblDepTourTag = New System.Windows.Forms.Label()
        Me.radAccept = New System.Windows.Forms.RadioButton()
        Me.radReject = New System.Windows.Forms.RadioButton()
        Me.lblNoteTag = New System.Windows.Forms.Label()
        Me.txtNote = New System.Windows.Forms.TextBox()
        Me.btnSalva = New System.Windows.Forms.Button()
        Me.btnMap = New System.Windows.Forms.Button()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.lblFileNameTag = New System.Windows.Forms.Label()
        Me.pnlFlight = New System.Windows.Forms.GroupBox()
        Me.lblTourNameTag = New System.Windows.Forms.Label()
        Me.lblTourName = New System.Windows.Forms.Label()
        Me.lblLegTag = New System.Windows.Forms.Label()
        Me.lblLeg = New System.Windows.Forms.Label()
        Me.lblPilotaTag = New System.Windows.Forms.Label()
        Me.lblPilota = New System.Windows.Forms.Label()
        Me.pnlPireps = New System.Windows.Forms.GroupBox()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.dbGridPirep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFlight.SuspendLayout()
        Me.pnlPireps.SuspendLayout()
        Me.SuspendLayout()
        '
        'dbGridPirep
        '
        Me.dbGridPirep.AllowUserToAddRows = False
        Me.dbGridPirep.AllowUserToDeleteRows = False
        Me.dbGridPirep.AllowUserToResizeColumns = False
        Me.dbGridPirep.AllowUserToResizeRows = False
        Me.dbGridPirep.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.dbGridPirep.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.dbGridPirep.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dbGridPirep.Cursor = System.Windows.Forms.Cursors.Hand
        Me.dbGridPirep.Location = New System.Drawing.Point(48, 326)
        Me.dbGridPirep.Name = "dbGridPirep"
        Me.dbGridPirep.ReadOnly = True
        Me.dbGridPirep.RowHeadersVisible = False
        Me.dbGridPirep.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dbGridPirep.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dbGridPirep.Size = New System.Drawing.Size(360, 134)
        Me.dbGridPirep.TabIndex = 3
        '
        'lblAircraft
        '
        Me.lblAircraft.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAircraft.ForeColor = System.Drawing.Color.Blue
        Me.lblAircraft.Location = New System.Drawing.Point(86, 54)
        Me.lblAircraft.Name = "lblAircraft"
        Me.lblAircraft.Size = New System.Drawing.Size(331, 16)
        Me.lblAircraft.TabIndex = 134
        '
        'lblAircraftTag
        '
        Me.lblAircraftTag.AutoSize = True
        Me.lblAircraftTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAircraftTag.ForeColor = System.Drawing.Color.Black
        Me.lblAircraftTag.Location = New System.Drawing.Point(6, 55)
        Me.lblAircraftTag.Name = "lblAircraftTag"
        Me.lblAircraftTag.Size = New System.Drawing.Size(56, 14)
        Me.lblAircraftTag.TabIndex = 133
        Me.lblAircraftTag.Text = "Aircraft:"
        '
        'lblPirepID
        '
        Me.lblPirepID.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPirepID.ForeColor = System.Drawing.Color.Blue
        Me.lblPirepID.Location = New System.Drawing.Point(86, 124)
        Me.lblPirepID.Name = "lblPirepID"
        Me.lblPirepID.Size = New System.Drawing.Size(77, 15)
        Me.lblPirepID.TabIndex = 132
        Me.lblPirepID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPirepIDTag
        '
        Me.lblPirepIDTag.AutoSize = True
        Me.lblPirepIDTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPirepIDTag.ForeColor = System.Drawing.Color.Black
        Me.lblPirepIDTag.Location = New System.Drawing.Point(6, 125)
        Me.lblPirepIDTag.Name = "lblPirepIDTag"
        Me.lblPirepIDTag.Size = New System.Drawing.Size(62, 14)
        Me.lblPirepIDTag.TabIndex = 131
        Me.lblPirepIDTag.Text = "Pirep ID:"
        '
        'lblFltNumTour
        '
        Me.lblFltNumTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFltNumTour.ForeColor = System.Drawing.Color.Blue
        Me.lblFltNumTour.Location = New System.Drawing.Point(340, 123)
        Me.lblFltNumTour.Name = "lblFltNumTour"
        Me.lblFltNumTour.Size = New System.Drawing.Size(77, 16)
        Me.lblFltNumTour.TabIndex = 130
        Me.lblFltNumTour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblFltNumTourTag
        '
        Me.lblFltNumTourTag.AutoSize = True
        Me.lblFltNumTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFltNumTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblFltNumTourTag.Location = New System.Drawing.Point(260, 124)
        Me.lblFltNumTourTag.Name = "lblFltNumTourTag"
        Me.lblFltNumTourTag.Size = New System.Drawing.Size(66, 14)
        Me.lblFltNumTourTag.TabIndex = 129
        Me.lblFltNumTourTag.Text = "Flight Nr.:"
        '
        'lblArrTour
        '
        Me.lblArrTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrTour.ForeColor = System.Drawing.Color.Blue
        Me.lblArrTour.Location = New System.Drawing.Point(340, 147)
        Me.lblArrTour.Name = "lblArrTour"
        Me.lblArrTour.Size = New System.Drawing.Size(77, 16)
        Me.lblArrTour.TabIndex = 128
        Me.lblArrTour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDepTour
        '
        Me.lblDepTour.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepTour.ForeColor = System.Drawing.Color.Blue
        Me.lblDepTour.Location = New System.Drawing.Point(86, 148)
        Me.lblDepTour.Name = "lblDepTour"
        Me.lblDepTour.Size = New System.Drawing.Size(77, 16)
        Me.lblDepTour.TabIndex = 127
        Me.lblDepTour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblArrTourTag
        '
        Me.lblArrTourTag.AutoSize = True
        Me.lblArrTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblArrTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblArrTourTag.Location = New System.Drawing.Point(260, 148)
        Me.lblArrTourTag.Name = "lblArrTourTag"
        Me.lblArrTourTag.Size = New System.Drawing.Size(51, 14)
        Me.lblArrTourTag.TabIndex = 126
        Me.lblArrTourTag.Text = "Arrival:"
        '
        'lblDepTourTag
        '
        Me.lblDepTourTag.AutoSize = True
        Me.lblDepTourTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDepTourTag.ForeColor = System.Drawing.Color.Black
        Me.lblDepTourTag.Location = New System.Drawing.Point(6, 149)
        Me.lblDepTourTag.Name = "lblDepTourTag"
        Me.lblDepTourTag.Size = New System.Drawing.Size(76, 14)
        Me.lblDepTourTag.TabIndex = 125
        Me.lblDepTourTag.Text = "Departure:"
        '
        'radAccept
        '
        Me.radAccept.AutoSize = True
        Me.radAccept.Cursor = System.Windows.Forms.Cursors.Hand
        Me.radAccept.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radAccept.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.radAccept.Location = New System.Drawing.Point(13, 23)
        Me.radAccept.Name = "radAccept"
        Me.radAccept.Size = New System.Drawing.Size(76, 20)
        Me.radAccept.TabIndex = 135
        Me.radAccept.TabStop = True
        Me.radAccept.Text = "Accept"
        Me.radAccept.UseVisualStyleBackColor = True
        '
        'radReject
        '
        Me.radReject.AutoSize = True
        Me.radReject.Cursor = System.Windows.Forms.Cursors.Hand
        Me.radReject.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radReject.ForeColor = System.Drawing.Color.Red
        Me.radReject.Location = New System.Drawing.Point(341, 23)
        Me.radReject.Name = "radReject"
        Me.radReject.Size = New System.Drawing.Size(72, 20)
        Me.radReject.TabIndex = 136
        Me.radReject.TabStop = True
        Me.radReject.Text = "Reject"
        Me.radReject.UseVisualStyleBackColor = True
        '
        'lblNoteTag
        '
        Me.lblNoteTag.AutoSize = True
        Me.lblNoteTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoteTag.ForeColor = System.Drawing.Color.Black
        Me.lblNoteTag.Location = New System.Drawing.Point(6, 51)
        Me.lblNoteTag.Name = "lblNoteTag"
        Me.lblNoteTag.Size = New System.Drawing.Size(66, 14)
        Me.lblNoteTag.TabIndex = 137
        Me.lblNoteTag.Text = "Remarks:"
        '
        'txtNote
        '
        Me.txtNote.ForeColor = System.Drawing.Color.Black
        Me.txtNote.Location = New System.Drawing.Point(78, 49)
        Me.txtNote.Multiline = True
        Me.txtNote.Name = "txtNote"
        Me.txtNote.Size = New System.Drawing.Size(335, 66)
        Me.txtNote.TabIndex = 138
        '
        'btnSalva
        '
        Me.btnSalva.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnSalva.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnSalva.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnSalva.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSalva.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSalva.Location = New System.Drawing.Point(167, 477)
        Me.btnSalva.Name = "btnSalva"
        Me.btnSalva.Size = New System.Drawing.Size(103, 41)
        Me.btnSalva.TabIndex = 139
        Me.btnSalva.Text = "Save"
        Me.btnSalva.UseVisualStyleBackColor = False
        '
        'btnMap
        '
        Me.btnMap.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnMap.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnMap.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMap.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMap.Location = New System.Drawing.Point(10, 477)
        Me.btnMap.Name = "btnMap"
        Me.btnMap.Size = New System.Drawing.Size(103, 41)
        Me.btnMap.TabIndex = 140
        Me.btnMap.Text = "View Map"
        Me.btnMap.UseVisualStyleBackColor = False
        '
        'lblFileName
        '
        Me.lblFileName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Blue
        Me.lblFileName.Location = New System.Drawing.Point(86, 28)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(331, 16)
        Me.lblFileName.TabIndex = 142
        '
        'lblFileNameTag
        '
        Me.lblFileNameTag.AutoSize = True
        Me.lblFileNameTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileNameTag.ForeColor = System.Drawing.Color.Black
        Me.lblFileNameTag.Location = New System.Drawing.Point(6, 29)
        Me.lblFileNameTag.Name = "lblFileNameTag"
        Me.lblFileNameTag.Size = New System.Drawing.Size(73, 14)
        Me.lblFileNameTag.TabIndex = 141
        Me.lblFileNameTag.Text = "File Name:"
        '
        'pnlFlight
        '
        Me.pnlFlight.Controls.Add(Me.lblTourNameTag)
        Me.pnlFlight.Controls.Add(Me.lblTourName)
        Me.pnlFlight.Controls.Add(Me.lblLegTag)
        Me.pnlFlight.Controls.Add(Me.lblLeg)
        Me.pnlFlight.Controls.Add(Me.lblPilotaTag)
        Me.pnlFlight.Controls.Add(Me.lblPilota)
        Me.pnlFlight.Controls.Add(Me.lblFileName)
        Me.pnlFlight.Controls.Add(Me.lblDepTourTag)
        Me.pnlFlight.Controls.Add(Me.lblFileNameTag)
        Me.pnlFlight.Controls.Add(Me.lblArrTourTag)
        Me.pnlFlight.Controls.Add(Me.lblDepTour)
        Me.pnlFlight.Controls.Add(Me.lblArrTour)
        Me.pnlFlight.Controls.Add(Me.lblFltNumTourTag)
        Me.pnlFlight.Controls.Add(Me.lblAircraft)
        Me.pnlFlight.Controls.Add(Me.lblAircraftTag)
        Me.pnlFlight.Controls.Add(Me.lblFltNumTour)
        Me.pnlFlight.Controls.Add(Me.lblPirepIDTag)
        Me.pnlFlight.Controls.Add(Me.lblPirepID)
        Me.pnlFlight.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlFlight.ForeColor = System.Drawing.Color.Red
        Me.pnlFlight.Location = New System.Drawing.Point(12, 12)
        Me.pnlFlight.Name = "pnlFlight"
        Me.pnlFlight.Size = New System.Drawing.Size(425, 175)
        Me.pnlFlight.TabIndex = 143
        Me.pnlFlight.TabStop = False
        Me.pnlFlight.Text = " Tour and Flight Data "
        '
        'lblTourNameTag
        '
        Me.lblTourNameTag.AutoSize = True
        Me.lblTourNameTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTourNameTag.ForeColor = System.Drawing.Color.Black
        Me.lblTourNameTag.Location = New System.Drawing.Point(6, 78)
        Me.lblTourNameTag.Name = "lblTourNameTag"
        Me.lblTourNameTag.Size = New System.Drawing.Size(39, 14)
        Me.lblTourNameTag.TabIndex = 147
        Me.lblTourNameTag.Text = "Tour:"
        '
        'lblTourName
        '
        Me.lblTourName.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTourName.ForeColor = System.Drawing.Color.Blue
        Me.lblTourName.Location = New System.Drawing.Point(86, 77)
        Me.lblTourName.Name = "lblTourName"
        Me.lblTourName.Size = New System.Drawing.Size(331, 15)
        Me.lblTourName.TabIndex = 148
        '
        'lblLegTag
        '
        Me.lblLegTag.AutoSize = True
        Me.lblLegTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLegTag.ForeColor = System.Drawing.Color.Black
        Me.lblLegTag.Location = New System.Drawing.Point(260, 100)
        Me.lblLegTag.Name = "lblLegTag"
        Me.lblLegTag.Size = New System.Drawing.Size(54, 14)
        Me.lblLegTag.TabIndex = 145
        Me.lblLegTag.Text = "Leg nr.:"
        '
        'lblLeg
        '
        Me.lblLeg.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLeg.ForeColor = System.Drawing.Color.Blue
        Me.lblLeg.Location = New System.Drawing.Point(340, 99)
        Me.lblLeg.Name = "lblLeg"
        Me.lblLeg.Size = New System.Drawing.Size(77, 15)
        Me.lblLeg.TabIndex = 146
        Me.lblLeg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPilotaTag
        '
        Me.lblPilotaTag.AutoSize = True
        Me.lblPilotaTag.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPilotaTag.ForeColor = System.Drawing.Color.Black
        Me.lblPilotaTag.Location = New System.Drawing.Point(6, 100)
        Me.lblPilotaTag.Name = "lblPilotaTag"
        Me.lblPilotaTag.Size = New System.Drawing.Size(39, 14)
        Me.lblPilotaTag.TabIndex = 143
        Me.lblPilotaTag.Text = "Pilot:"
        '
        'lblPilota
        '
        Me.lblPilota.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPilota.ForeColor = System.Drawing.Color.Blue
        Me.lblPilota.Location = New System.Drawing.Point(86, 99)
        Me.lblPilota.Name = "lblPilota"
        Me.lblPilota.Size = New System.Drawing.Size(77, 15)
        Me.lblPilota.TabIndex = 144
        Me.lblPilota.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlPireps
        '
        Me.pnlPireps.Controls.Add(Me.radReject)
        Me.pnlPireps.Controls.Add(Me.radAccept)
        Me.pnlPireps.Controls.Add(Me.lblNoteTag)
        Me.pnlPireps.Controls.Add(Me.txtNote)
        Me.pnlPireps.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlPireps.ForeColor = System.Drawing.Color.Red
        Me.pnlPireps.Location = New System.Drawing.Point(12, 193)
        Me.pnlPireps.Name = "pnlPireps"
        Me.pnlPireps.Size = New System.Drawing.Size(425, 127)
        Me.pnlPireps.TabIndex = 144
        Me.pnlPireps.TabStop = False
        Me.pnlPireps.Text = " Pireps "
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnClose.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Verdana", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(324, 477)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(103, 41)
        Me.btnClose.TabIndex = 145
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'frmValidation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 522)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.pnlPireps)
        Me.Controls.Add(Me.pnlFlight)
        Me.Controls.Add(Me.btnMap)
        Me.Controls.Add(Me.btnSalva)
        Me.Controls.Add(Me.dbGridPirep)
        Me.Name = "frmValidation"
        Me.Text = "- Pireps Validation -"
        CType(Me.dbGridPirep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFlight.ResumeLayout(False)
        Me.pnlFlight.PerformLayout()
        Me.pnlPireps.ResumeLayout(False)
        Me.pnlPireps.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents dbGridPirep As DataGridView
    Friend WithEvents lblAircraft As Label
    Friend WithEvents lblAircraftTag As Label
    Friend WithEvents lblPirepID As Label
    Friend WithEvents lblPirepIDTag As Label
    Friend WithEvents lblFltNumTour As Label
    Friend WithEvents lblFltNumTourTag As Label
    Friend WithEvents lblArrTour As Label
    Friend WithEvents lblDepTour As Label
    Friend WithEvents lblArrTourTag As Label
    Friend WithEvents lblDepTourTag As Label
    Friend WithEvents radAccept As RadioButton
    Friend WithEvents radReject As RadioButton
    Friend WithEvents lblNoteTag As Label
    Friend WithEvents txtNote As TextBox
    Friend WithEvents btnSalva As Button
    Friend WithEvents btnMap As Button
    Friend WithEvents lblFileName As Label
    Friend WithEvents lblFileNameTag As Label
    Friend WithEvents pnlFlight As GroupBox
    Friend WithEvents pnlPireps As GroupBox
    Friend WithEvents btnClose As Button
    Friend WithEvents lblPilotaTag As Label
    Friend WithEvents lblPilota As Label
    Friend WithEvents lblTourNameTag As Label
    Friend WithEvents lblTourName As Label
    Friend WithEvents lblLegTag As Label
    Friend WithEvents lblLeg As Label
End Class
