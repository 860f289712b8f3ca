<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSettings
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

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lblPilotId = New System.Windows.Forms.Label()
        Me.txtPilotId = New System.Windows.Forms.TextBox()
        Me.lblYear = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPilotId
        '
        Me.lblPilotId.AutoSize = True
        Me.lblPilotId.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPilotId.Location = New System.Drawing.Point(12, 15)
        Me.lblPilotId.Name = "lblPilotId"
        Me.lblPilotId.Text = "Pilot ID"
        '
        'txtPilotId
        '
        Me.txtPilotId.Location = New System.Drawing.Point(130, 12)
        Me.txtPilotId.Name = "txtPilotId"
        Me.txtPilotId.Size = New System.Drawing.Size(120, 20)
        Me.txtPilotId.TabIndex = 0
        '
        'lblYear
        '
        Me.lblYear.AutoSize = True
        Me.lblYear.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblYear.Location = New System.Drawing.Point(12, 45)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Text = "Year of birth"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(130, 42)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(120, 20)
        Me.txtYear.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.PaleTurquoise
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(130, 75)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(120, 30)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'frmSettings
        '
        Me.AcceptButton = Me.btnSave
        Me.ClientSize = New System.Drawing.Size(270, 120)
        Me.Controls.Add(Me.lblPilotId)
        Me.Controls.Add(Me.txtPilotId)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.btnSave)
        Me.Name = "frmSettings"
        Me.Text = "Settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblPilotId As Label
    Friend WithEvents txtPilotId As TextBox
    Friend WithEvents lblYear As Label
    Friend WithEvents txtYear As TextBox
    Friend WithEvents btnSave As Button
End Class
