<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSetup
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
        Me.lblWebsite = New System.Windows.Forms.Label()
        Me.lblTransitionAltitude = New System.Windows.Forms.Label()
        Me.lblTimeBelow = New System.Windows.Forms.Label()
        Me.lblTimeAbove = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblWebsite
        '
        Me.lblWebsite.AutoSize = True
        Me.lblWebsite.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWebsite.Location = New System.Drawing.Point(12, 15)
        Me.lblWebsite.Name = "lblWebsite"
        '
        'lblTransitionAltitude
        '
        Me.lblTransitionAltitude.AutoSize = True
        Me.lblTransitionAltitude.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTransitionAltitude.Location = New System.Drawing.Point(12, 40)
        Me.lblTransitionAltitude.Name = "lblTransitionAltitude"
        '
        'lblTimeBelow
        '
        Me.lblTimeBelow.AutoSize = True
        Me.lblTimeBelow.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeBelow.Location = New System.Drawing.Point(12, 65)
        Me.lblTimeBelow.Name = "lblTimeBelow"
        '
        'lblTimeAbove
        '
        Me.lblTimeAbove.AutoSize = True
        Me.lblTimeAbove.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTimeAbove.Location = New System.Drawing.Point(12, 90)
        Me.lblTimeAbove.Name = "lblTimeAbove"
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(12, 115)
        Me.lblVersion.Name = "lblVersion"
        '
        'frmSetup
        '
        Me.ClientSize = New System.Drawing.Size(360, 145)
        Me.Controls.Add(Me.lblWebsite)
        Me.Controls.Add(Me.lblTransitionAltitude)
        Me.Controls.Add(Me.lblTimeBelow)
        Me.Controls.Add(Me.lblTimeAbove)
        Me.Controls.Add(Me.lblVersion)
        Me.Name = "frmSetup"
        Me.Text = "TourGest Setup"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblWebsite As Label
    Friend WithEvents lblTransitionAltitude As Label
    Friend WithEvents lblTimeBelow As Label
    Friend WithEvents lblTimeAbove As Label
    Friend WithEvents lblVersion As Label
End Class
