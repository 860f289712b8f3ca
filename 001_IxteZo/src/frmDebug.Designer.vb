<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDebug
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDebug))
        Me.lblOnGround = New System.Windows.Forms.Label()
        Me.lblGroundSpeed = New System.Windows.Forms.Label()
        Me.lblEngineNo = New System.Windows.Forms.Label()
        Me.lblMixture1 = New System.Windows.Forms.Label()
        Me.lblMixture2 = New System.Windows.Forms.Label()
        Me.lblMixture3 = New System.Windows.Forms.Label()
        Me.lblMixture4 = New System.Windows.Forms.Label()
        Me.lblFuelFlow1 = New System.Windows.Forms.Label()
        Me.lblFuelFlow2 = New System.Windows.Forms.Label()
        Me.lblFuelFlow3 = New System.Windows.Forms.Label()
        Me.lblFuelFlow4 = New System.Windows.Forms.Label()
        Me.lblStopCount = New System.Windows.Forms.Label()
        Me.lblFailureCount = New System.Windows.Forms.Label()
        Me.btnStopLog = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblOnGround
        '
        Me.lblOnGround.AutoSize = True
        Me.lblOnGround.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblOnGround.Location = New System.Drawing.Point(0, 0)
        Me.lblOnGround.Name = "lblOnGround"
        Me.lblOnGround.Size = New System.Drawing.Size(81, 16)
        Me.lblOnGround.TabIndex = 0
        Me.lblOnGround.Text = "On Ground"
        '
        'lblGroundSpeed
        '
        Me.lblGroundSpeed.AutoSize = True
        Me.lblGroundSpeed.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGroundSpeed.Location = New System.Drawing.Point(0, 26)
        Me.lblGroundSpeed.Name = "lblGroundSpeed"
        Me.lblGroundSpeed.Size = New System.Drawing.Size(108, 16)
        Me.lblGroundSpeed.TabIndex = 1
        Me.lblGroundSpeed.Text = "Ground Speed"
        '
        'lblEngineNo
        '
        Me.lblEngineNo.AutoSize = True
        Me.lblEngineNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEngineNo.Location = New System.Drawing.Point(0, 52)
        Me.lblEngineNo.Name = "lblEngineNo"
        Me.lblEngineNo.Size = New System.Drawing.Size(122, 16)
        Me.lblEngineNo.TabIndex = 2
        Me.lblEngineNo.Text = "Engines Number"
        '
        'lblMixture1
        '
        Me.lblMixture1.AutoSize = True
        Me.lblMixture1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMixture1.Location = New System.Drawing.Point(0, 77)
        Me.lblMixture1.Name = "lblMixture1"
        Me.lblMixture1.Size = New System.Drawing.Size(65, 16)
        Me.lblMixture1.TabIndex = 3
        Me.lblMixture1.Text = "Mixture1"
        '
        'lblMixture2
        '
        Me.lblMixture2.AutoSize = True
        Me.lblMixture2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMixture2.Location = New System.Drawing.Point(0, 102)
        Me.lblMixture2.Name = "lblMixture2"
        Me.lblMixture2.Size = New System.Drawing.Size(65, 16)
        Me.lblMixture2.TabIndex = 4
        Me.lblMixture2.Text = "Mixture2"
        '
        'lblMixture3
        '
        Me.lblMixture3.AutoSize = True
        Me.lblMixture3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMixture3.Location = New System.Drawing.Point(0, 129)
        Me.lblMixture3.Name = "lblMixture3"
        Me.lblMixture3.Size = New System.Drawing.Size(65, 16)
        Me.lblMixture3.TabIndex = 5
        Me.lblMixture3.Text = "Mixture3"
        '
        'lblMixture4
        '
        Me.lblMixture4.AutoSize = True
        Me.lblMixture4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMixture4.Location = New System.Drawing.Point(0, 158)
        Me.lblMixture4.Name = "lblMixture4"
        Me.lblMixture4.Size = New System.Drawing.Size(65, 16)
        Me.lblMixture4.TabIndex = 6
        Me.lblMixture4.Text = "Mixture4"
        '
        'lblFuelFlow1
        '
        Me.lblFuelFlow1.AutoSize = True
        Me.lblFuelFlow1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuelFlow1.Location = New System.Drawing.Point(0, 183)
        Me.lblFuelFlow1.Name = "lblFuelFlow1"
        Me.lblFuelFlow1.Size = New System.Drawing.Size(86, 16)
        Me.lblFuelFlow1.TabIndex = 7
        Me.lblFuelFlow1.Text = "Fuel Flow1:"
        '
        'lblFuelFlow2
        '
        Me.lblFuelFlow2.AutoSize = True
        Me.lblFuelFlow2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuelFlow2.Location = New System.Drawing.Point(0, 213)
        Me.lblFuelFlow2.Name = "lblFuelFlow2"
        Me.lblFuelFlow2.Size = New System.Drawing.Size(86, 16)
        Me.lblFuelFlow2.TabIndex = 8
        Me.lblFuelFlow2.Text = "Fuel Flow2:"
        '
        'lblFuelFlow3
        '
        Me.lblFuelFlow3.AutoSize = True
        Me.lblFuelFlow3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuelFlow3.Location = New System.Drawing.Point(0, 239)
        Me.lblFuelFlow3.Name = "lblFuelFlow3"
        Me.lblFuelFlow3.Size = New System.Drawing.Size(86, 16)
        Me.lblFuelFlow3.TabIndex = 9
        Me.lblFuelFlow3.Text = "Fuel Flow3:"
        '
        'lblFuelFlow4
        '
        Me.lblFuelFlow4.AutoSize = True
        Me.lblFuelFlow4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFuelFlow4.Location = New System.Drawing.Point(0, 264)
        Me.lblFuelFlow4.Name = "lblFuelFlow4"
        Me.lblFuelFlow4.Size = New System.Drawing.Size(86, 16)
        Me.lblFuelFlow4.TabIndex = 10
        Me.lblFuelFlow4.Text = "Fuel Flow4:"
        '
        'lblStopCount
        '
        Me.lblStopCount.AutoSize = True
        Me.lblStopCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStopCount.Location = New System.Drawing.Point(0, 289)
        Me.lblStopCount.Name = "lblStopCount"
        Me.lblStopCount.Size = New System.Drawing.Size(87, 16)
        Me.lblStopCount.TabIndex = 11
        Me.lblStopCount.Text = "Stop Count:"
        '
        'lblFailureCount
        '
        Me.lblFailureCount.AutoSize = True
        Me.lblFailureCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFailureCount.Location = New System.Drawing.Point(0, 314)
        Me.lblFailureCount.Name = "lblFailureCount"
        Me.lblFailureCount.Size = New System.Drawing.Size(99, 16)
        Me.lblFailureCount.TabIndex = 12
        Me.lblFailureCount.Text = "Faiure Count:"
        '
        'btnStopLog
        '
        Me.btnStopLog.Location = New System.Drawing.Point(11, 346)
        Me.btnStopLog.Name = "btnStopLog"
        Me.btnStopLog.Size = New System.Drawing.Size(202, 23)
        Me.btnStopLog.TabIndex = 13
        Me.btnStopLog.Text = "Stop Log Now !"
        Me.btnStopLog.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(11, 388)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 14
        Me.btnClose.Text = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'frmDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 423)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnStopLog)
        Me.Controls.Add(Me.lblFailureCount)
        Me.Controls.Add(Me.lblStopCount)
        Me.Controls.Add(Me.lblFuelFlow4)
        Me.Controls.Add(Me.lblFuelFlow3)
        Me.Controls.Add(Me.lblFuelFlow2)
        Me.Controls.Add(Me.lblFuelFlow1)
        Me.Controls.Add(Me.lblMixture4)
        Me.Controls.Add(Me.lblMixture3)
        Me.Controls.Add(Me.lblMixture2)
        Me.Controls.Add(Me.lblMixture1)
        Me.Controls.Add(Me.lblEngineNo)
        Me.Controls.Add(Me.lblGroundSpeed)
        Me.Controls.Add(Me.lblOnGround)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmDebug"
        Me.Text = "frmDebug"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblOnGround As Label
    Friend WithEvents lblGroundSpeed As Label
    Friend WithEvents lblEngineNo As Label
    Friend WithEvents lblMixture1 As Label
    Friend WithEvents lblMixture2 As Label
    Friend WithEvents lblMixture3 As Label
    Friend WithEvents lblMixture4 As Label
    Friend WithEvents lblFuelFlow1 As Label
    Friend WithEvents lblFuelFlow2 As Label
    Friend WithEvents lblFuelFlow3 As Label
    Friend WithEvents lblFuelFlow4 As Label
    Friend WithEvents lblStopCount As Label
    Friend WithEvents lblFailureCount As Label
    Friend WithEvents btnStopLog As Button
    Friend WithEvents btnClose As Button
End Class
