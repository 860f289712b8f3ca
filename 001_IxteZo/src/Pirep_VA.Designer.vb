<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pirep_VA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pirep_VA))
        Me.va_cs = New System.Windows.Forms.TextBox()
        Me.vid_ivao = New System.Windows.Forms.TextBox()
        Me.lblcs = New System.Windows.Forms.Label()
        Me.lblvid = New System.Windows.Forms.Label()
        Me.GetFPL = New System.Windows.Forms.Button()
        Me.dep = New System.Windows.Forms.TextBox()
        Me.arr = New System.Windows.Forms.TextBox()
        Me.alt = New System.Windows.Forms.TextBox()
        Me.deplbl = New System.Windows.Forms.Label()
        Me.arrlbl = New System.Windows.Forms.Label()
        Me.altlbl = New System.Windows.Forms.Label()
        Me.route = New System.Windows.Forms.TextBox()
        Me.Routelbl = New System.Windows.Forms.Label()
        Me.deptimelbl = New System.Windows.Forms.Label()
        Me.lblflrules = New System.Windows.Forms.Label()
        Me.hdeptime = New System.Windows.Forms.TextBox()
        Me.flrules = New System.Windows.Forms.TextBox()
        Me.lblac = New System.Windows.Forms.Label()
        Me.ac = New System.Windows.Forms.TextBox()
        Me.lblfuel = New System.Windows.Forms.Label()
        Me.fuel = New System.Windows.Forms.TextBox()
        Me.lbllandtime = New System.Windows.Forms.Label()
        Me.hlandtime = New System.Windows.Forms.TextBox()
        Me.lbldistance = New System.Windows.Forms.Label()
        Me.distance = New System.Windows.Forms.TextBox()
        Me.nm = New System.Windows.Forms.Label()
        Me.landingrate = New System.Windows.Forms.TextBox()
        Me.lbllandingrate = New System.Windows.Forms.Label()
        Me.lblenroute = New System.Windows.Forms.Label()
        Me.enroute = New System.Windows.Forms.TextBox()
        Me.lbltas = New System.Windows.Forms.Label()
        Me.tas = New System.Windows.Forms.TextBox()
        Me.lblfl = New System.Windows.Forms.Label()
        Me.fl = New System.Windows.Forms.TextBox()
        Me.lbllanded = New System.Windows.Forms.Label()
        Me.landed = New System.Windows.Forms.TextBox()
        Me.unit = New System.Windows.Forms.TextBox()
        Me.lblunit = New System.Windows.Forms.Label()
        Me.lbldof = New System.Windows.Forms.Label()
        Me.sendfpl = New System.Windows.Forms.Button()
        Me.dof = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.mdeptime = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.mlandtime = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'va_cs
        '
        Me.va_cs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.va_cs.Location = New System.Drawing.Point(250, 46)
        Me.va_cs.Margin = New System.Windows.Forms.Padding(6)
        Me.va_cs.Name = "va_cs"
        Me.va_cs.ReadOnly = True
        Me.va_cs.Size = New System.Drawing.Size(158, 44)
        Me.va_cs.TabIndex = 0
        Me.va_cs.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'vid_ivao
        '
        Me.vid_ivao.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vid_ivao.Location = New System.Drawing.Point(628, 46)
        Me.vid_ivao.Margin = New System.Windows.Forms.Padding(6)
        Me.vid_ivao.Name = "vid_ivao"
        Me.vid_ivao.ReadOnly = True
        Me.vid_ivao.Size = New System.Drawing.Size(160, 44)
        Me.vid_ivao.TabIndex = 0
        Me.vid_ivao.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblcs
        '
        Me.lblcs.AutoSize = True
        Me.lblcs.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcs.Location = New System.Drawing.Point(26, 52)
        Me.lblcs.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblcs.Name = "lblcs"
        Me.lblcs.Size = New System.Drawing.Size(195, 37)
        Me.lblcs.TabIndex = 2
        Me.lblcs.Text = "VA Callsign"
        '
        'lblvid
        '
        Me.lblvid.AutoSize = True
        Me.lblvid.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvid.Location = New System.Drawing.Point(438, 52)
        Me.lblvid.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblvid.Name = "lblvid"
        Me.lblvid.Size = New System.Drawing.Size(164, 37)
        Me.lblvid.TabIndex = 3
        Me.lblvid.Text = "VID IVAO"
        '
        'GetFPL
        '
        Me.GetFPL.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GetFPL.Location = New System.Drawing.Point(842, 46)
        Me.GetFPL.Margin = New System.Windows.Forms.Padding(6)
        Me.GetFPL.Name = "GetFPL"
        Me.GetFPL.Size = New System.Drawing.Size(254, 54)
        Me.GetFPL.TabIndex = 0
        Me.GetFPL.Text = "Get IVAO FPL"
        Me.GetFPL.UseVisualStyleBackColor = True
        '
        'dep
        '
        Me.dep.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dep.Location = New System.Drawing.Point(106, 269)
        Me.dep.Margin = New System.Windows.Forms.Padding(6)
        Me.dep.Name = "dep"
        Me.dep.Size = New System.Drawing.Size(128, 44)
        Me.dep.TabIndex = 5
        Me.dep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'arr
        '
        Me.arr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arr.Location = New System.Drawing.Point(332, 269)
        Me.arr.Margin = New System.Windows.Forms.Padding(6)
        Me.arr.Name = "arr"
        Me.arr.Size = New System.Drawing.Size(128, 44)
        Me.arr.TabIndex = 6
        Me.arr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'alt
        '
        Me.alt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.alt.Location = New System.Drawing.Point(546, 269)
        Me.alt.Margin = New System.Windows.Forms.Padding(6)
        Me.alt.Name = "alt"
        Me.alt.Size = New System.Drawing.Size(128, 44)
        Me.alt.TabIndex = 7
        Me.alt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'deplbl
        '
        Me.deplbl.AutoSize = True
        Me.deplbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.deplbl.Location = New System.Drawing.Point(12, 277)
        Me.deplbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.deplbl.Name = "deplbl"
        Me.deplbl.Size = New System.Drawing.Size(78, 37)
        Me.deplbl.TabIndex = 8
        Me.deplbl.Text = "Dep"
        '
        'arrlbl
        '
        Me.arrlbl.AutoSize = True
        Me.arrlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.arrlbl.Location = New System.Drawing.Point(258, 275)
        Me.arrlbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.arrlbl.Name = "arrlbl"
        Me.arrlbl.Size = New System.Drawing.Size(64, 37)
        Me.arrlbl.TabIndex = 9
        Me.arrlbl.Text = "Arr"
        '
        'altlbl
        '
        Me.altlbl.AutoSize = True
        Me.altlbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.altlbl.Location = New System.Drawing.Point(478, 273)
        Me.altlbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.altlbl.Name = "altlbl"
        Me.altlbl.Size = New System.Drawing.Size(58, 37)
        Me.altlbl.TabIndex = 10
        Me.altlbl.Text = "Alt"
        '
        'route
        '
        Me.route.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.route.Location = New System.Drawing.Point(200, 467)
        Me.route.Margin = New System.Windows.Forms.Padding(6)
        Me.route.Multiline = True
        Me.route.Name = "route"
        Me.route.Size = New System.Drawing.Size(868, 146)
        Me.route.TabIndex = 13
        '
        'Routelbl
        '
        Me.Routelbl.AutoSize = True
        Me.Routelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Routelbl.Location = New System.Drawing.Point(0, 473)
        Me.Routelbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Routelbl.Name = "Routelbl"
        Me.Routelbl.Size = New System.Drawing.Size(180, 74)
        Me.Routelbl.TabIndex = 12
        Me.Routelbl.Text = "Route and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Comments"
        '
        'deptimelbl
        '
        Me.deptimelbl.AutoSize = True
        Me.deptimelbl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.deptimelbl.Location = New System.Drawing.Point(8, 379)
        Me.deptimelbl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.deptimelbl.Name = "deptimelbl"
        Me.deptimelbl.Size = New System.Drawing.Size(161, 37)
        Me.deptimelbl.TabIndex = 14
        Me.deptimelbl.Text = "T\off time"
        '
        'lblflrules
        '
        Me.lblflrules.AutoSize = True
        Me.lblflrules.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblflrules.Location = New System.Drawing.Point(28, 167)
        Me.lblflrules.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblflrules.Name = "lblflrules"
        Me.lblflrules.Size = New System.Drawing.Size(197, 37)
        Me.lblflrules.TabIndex = 15
        Me.lblflrules.Text = "Flight Rules"
        '
        'hdeptime
        '
        Me.hdeptime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hdeptime.Location = New System.Drawing.Point(182, 373)
        Me.hdeptime.Margin = New System.Windows.Forms.Padding(6)
        Me.hdeptime.Name = "hdeptime"
        Me.hdeptime.Size = New System.Drawing.Size(44, 44)
        Me.hdeptime.TabIndex = 9
        Me.hdeptime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'flrules
        '
        Me.flrules.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.flrules.Location = New System.Drawing.Point(244, 163)
        Me.flrules.Margin = New System.Windows.Forms.Padding(6)
        Me.flrules.Name = "flrules"
        Me.flrules.Size = New System.Drawing.Size(44, 44)
        Me.flrules.TabIndex = 1
        Me.flrules.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblac
        '
        Me.lblac.AutoSize = True
        Me.lblac.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblac.Location = New System.Drawing.Point(330, 167)
        Me.lblac.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblac.Name = "lblac"
        Me.lblac.Size = New System.Drawing.Size(128, 37)
        Me.lblac.TabIndex = 18
        Me.lblac.Text = "Aircraft"
        '
        'ac
        '
        Me.ac.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ac.Location = New System.Drawing.Point(478, 163)
        Me.ac.Margin = New System.Windows.Forms.Padding(6)
        Me.ac.Name = "ac"
        Me.ac.Size = New System.Drawing.Size(106, 44)
        Me.ac.TabIndex = 2
        Me.ac.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblfuel
        '
        Me.lblfuel.AutoSize = True
        Me.lblfuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfuel.Location = New System.Drawing.Point(594, 167)
        Me.lblfuel.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblfuel.Name = "lblfuel"
        Me.lblfuel.Size = New System.Drawing.Size(83, 37)
        Me.lblfuel.TabIndex = 20
        Me.lblfuel.Text = "Fuel"
        '
        'fuel
        '
        Me.fuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fuel.Location = New System.Drawing.Point(692, 163)
        Me.fuel.Margin = New System.Windows.Forms.Padding(6)
        Me.fuel.Name = "fuel"
        Me.fuel.Size = New System.Drawing.Size(126, 44)
        Me.fuel.TabIndex = 3
        Me.fuel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbllandtime
        '
        Me.lbllandtime.AutoSize = True
        Me.lbllandtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllandtime.Location = New System.Drawing.Point(332, 379)
        Me.lbllandtime.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbllandtime.Name = "lbllandtime"
        Me.lbllandtime.Size = New System.Drawing.Size(167, 37)
        Me.lbllandtime.TabIndex = 22
        Me.lbllandtime.Text = "Land time"
        '
        'hlandtime
        '
        Me.hlandtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hlandtime.Location = New System.Drawing.Point(510, 373)
        Me.hlandtime.Margin = New System.Windows.Forms.Padding(6)
        Me.hlandtime.Name = "hlandtime"
        Me.hlandtime.Size = New System.Drawing.Size(44, 44)
        Me.hlandtime.TabIndex = 11
        Me.hlandtime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbldistance
        '
        Me.lbldistance.AutoSize = True
        Me.lbldistance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldistance.Location = New System.Drawing.Point(484, 681)
        Me.lbldistance.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbldistance.Name = "lbldistance"
        Me.lbldistance.Size = New System.Drawing.Size(149, 37)
        Me.lbldistance.TabIndex = 24
        Me.lbldistance.Text = "Distance"
        '
        'distance
        '
        Me.distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.distance.Location = New System.Drawing.Point(654, 675)
        Me.distance.Margin = New System.Windows.Forms.Padding(6)
        Me.distance.Name = "distance"
        Me.distance.Size = New System.Drawing.Size(132, 44)
        Me.distance.TabIndex = 16
        Me.distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'nm
        '
        Me.nm.AutoSize = True
        Me.nm.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nm.Location = New System.Drawing.Point(816, 681)
        Me.nm.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.nm.Name = "nm"
        Me.nm.Size = New System.Drawing.Size(77, 37)
        Me.nm.TabIndex = 26
        Me.nm.Text = "Nm."
        '
        'landingrate
        '
        Me.landingrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.landingrate.Location = New System.Drawing.Point(268, 769)
        Me.landingrate.Margin = New System.Windows.Forms.Padding(6)
        Me.landingrate.Name = "landingrate"
        Me.landingrate.ReadOnly = True
        Me.landingrate.Size = New System.Drawing.Size(130, 44)
        Me.landingrate.TabIndex = 27
        Me.landingrate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbllandingrate
        '
        Me.lbllandingrate.AutoSize = True
        Me.lbllandingrate.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllandingrate.Location = New System.Drawing.Point(24, 775)
        Me.lbllandingrate.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbllandingrate.Name = "lbllandingrate"
        Me.lbllandingrate.Size = New System.Drawing.Size(208, 37)
        Me.lbllandingrate.TabIndex = 28
        Me.lbllandingrate.Text = "Landing rate"
        '
        'lblenroute
        '
        Me.lblenroute.AutoSize = True
        Me.lblenroute.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblenroute.Location = New System.Drawing.Point(684, 379)
        Me.lblenroute.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblenroute.Name = "lblenroute"
        Me.lblenroute.Size = New System.Drawing.Size(157, 37)
        Me.lblenroute.TabIndex = 29
        Me.lblenroute.Text = "En Route"
        '
        'enroute
        '
        Me.enroute.Enabled = False
        Me.enroute.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.enroute.Location = New System.Drawing.Point(864, 373)
        Me.enroute.Margin = New System.Windows.Forms.Padding(6)
        Me.enroute.Name = "enroute"
        Me.enroute.ReadOnly = True
        Me.enroute.Size = New System.Drawing.Size(172, 44)
        Me.enroute.TabIndex = 30
        Me.enroute.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbltas
        '
        Me.lbltas.AutoSize = True
        Me.lbltas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltas.Location = New System.Drawing.Point(14, 681)
        Me.lbltas.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbltas.Name = "lbltas"
        Me.lbltas.Size = New System.Drawing.Size(83, 37)
        Me.lbltas.TabIndex = 31
        Me.lbltas.Text = "TAS"
        '
        'tas
        '
        Me.tas.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tas.Location = New System.Drawing.Point(116, 675)
        Me.tas.Margin = New System.Windows.Forms.Padding(6)
        Me.tas.Name = "tas"
        Me.tas.Size = New System.Drawing.Size(154, 44)
        Me.tas.TabIndex = 14
        Me.tas.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblfl
        '
        Me.lblfl.AutoSize = True
        Me.lblfl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblfl.Location = New System.Drawing.Point(286, 681)
        Me.lblfl.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblfl.Name = "lblfl"
        Me.lblfl.Size = New System.Drawing.Size(57, 37)
        Me.lblfl.TabIndex = 33
        Me.lblfl.Text = "FL"
        '
        'fl
        '
        Me.fl.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fl.Location = New System.Drawing.Point(358, 675)
        Me.fl.Margin = New System.Windows.Forms.Padding(6)
        Me.fl.Name = "fl"
        Me.fl.Size = New System.Drawing.Size(118, 44)
        Me.fl.TabIndex = 15
        Me.fl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbllanded
        '
        Me.lbllanded.AutoSize = True
        Me.lbllanded.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbllanded.Location = New System.Drawing.Point(700, 271)
        Me.lbllanded.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbllanded.Name = "lbllanded"
        Me.lbllanded.Size = New System.Drawing.Size(130, 37)
        Me.lbllanded.TabIndex = 35
        Me.lbllanded.Text = "Landed"
        '
        'landed
        '
        Me.landed.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.landed.Location = New System.Drawing.Point(852, 269)
        Me.landed.Margin = New System.Windows.Forms.Padding(6)
        Me.landed.Name = "landed"
        Me.landed.Size = New System.Drawing.Size(128, 44)
        Me.landed.TabIndex = 8
        Me.landed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'unit
        '
        Me.unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.unit.Location = New System.Drawing.Point(834, 163)
        Me.unit.Margin = New System.Windows.Forms.Padding(6)
        Me.unit.Name = "unit"
        Me.unit.Size = New System.Drawing.Size(38, 44)
        Me.unit.TabIndex = 4
        Me.unit.Text = "K"
        Me.unit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblunit
        '
        Me.lblunit.AutoSize = True
        Me.lblunit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblunit.Location = New System.Drawing.Point(908, 167)
        Me.lblunit.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lblunit.Name = "lblunit"
        Me.lblunit.Size = New System.Drawing.Size(99, 37)
        Me.lblunit.TabIndex = 38
        Me.lblunit.Text = "G\L\K"
        '
        'lbldof
        '
        Me.lbldof.AutoSize = True
        Me.lbldof.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldof.Location = New System.Drawing.Point(514, 773)
        Me.lbldof.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.lbldof.Name = "lbldof"
        Me.lbldof.Size = New System.Drawing.Size(88, 37)
        Me.lbldof.TabIndex = 40
        Me.lbldof.Text = "DOF"
        '
        'sendfpl
        '
        Me.sendfpl.BackColor = System.Drawing.Color.Red
        Me.sendfpl.Location = New System.Drawing.Point(478, 929)
        Me.sendfpl.Margin = New System.Windows.Forms.Padding(6)
        Me.sendfpl.Name = "sendfpl"
        Me.sendfpl.Size = New System.Drawing.Size(198, 71)
        Me.sendfpl.TabIndex = 41
        Me.sendfpl.Text = "Submit"
        Me.sendfpl.UseVisualStyleBackColor = False
        '
        'dof
        '
        Me.dof.Checked = False
        Me.dof.CustomFormat = "dd MM yy"
        Me.dof.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dof.Location = New System.Drawing.Point(654, 769)
        Me.dof.Margin = New System.Windows.Forms.Padding(6)
        Me.dof.Name = "dof"
        Me.dof.Size = New System.Drawing.Size(462, 44)
        Me.dof.TabIndex = 39
        Me.dof.Value = Global.Microsoft.VisualBasic.DateAndTime.Now
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(236, 373)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 37)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = ":"
        '
        'mdeptime
        '
        Me.mdeptime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mdeptime.Location = New System.Drawing.Point(266, 373)
        Me.mdeptime.Margin = New System.Windows.Forms.Padding(6)
        Me.mdeptime.Name = "mdeptime"
        Me.mdeptime.Size = New System.Drawing.Size(44, 44)
        Me.mdeptime.TabIndex = 10
        Me.mdeptime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(560, 373)
        Me.Label2.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 37)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = ":"
        '
        'mlandtime
        '
        Me.mlandtime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mlandtime.Location = New System.Drawing.Point(592, 373)
        Me.mlandtime.Margin = New System.Windows.Forms.Padding(6)
        Me.mlandtime.Name = "mlandtime"
        Me.mlandtime.Size = New System.Drawing.Size(44, 44)
        Me.mlandtime.TabIndex = 12
        Me.mlandtime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(506, 858)
        Me.LinkLabel1.Margin = New System.Windows.Forms.Padding(6, 0, 6, 0)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(131, 25)
        Me.LinkLabel1.TabIndex = 45
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Ivao Tracker"
        '
        'Pirep_VA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1151, 1031)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.mlandtime)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mdeptime)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.sendfpl)
        Me.Controls.Add(Me.lbldof)
        Me.Controls.Add(Me.dof)
        Me.Controls.Add(Me.lblunit)
        Me.Controls.Add(Me.unit)
        Me.Controls.Add(Me.landed)
        Me.Controls.Add(Me.lbllanded)
        Me.Controls.Add(Me.fl)
        Me.Controls.Add(Me.lblfl)
        Me.Controls.Add(Me.tas)
        Me.Controls.Add(Me.lbltas)
        Me.Controls.Add(Me.enroute)
        Me.Controls.Add(Me.lblenroute)
        Me.Controls.Add(Me.lbllandingrate)
        Me.Controls.Add(Me.landingrate)
        Me.Controls.Add(Me.nm)
        Me.Controls.Add(Me.distance)
        Me.Controls.Add(Me.lbldistance)
        Me.Controls.Add(Me.hlandtime)
        Me.Controls.Add(Me.lbllandtime)
        Me.Controls.Add(Me.fuel)
        Me.Controls.Add(Me.lblfuel)
        Me.Controls.Add(Me.ac)
        Me.Controls.Add(Me.lblac)
        Me.Controls.Add(Me.flrules)
        Me.Controls.Add(Me.hdeptime)
        Me.Controls.Add(Me.lblflrules)
        Me.Controls.Add(Me.deptimelbl)
        Me.Controls.Add(Me.Routelbl)
        Me.Controls.Add(Me.route)
        Me.Controls.Add(Me.altlbl)
        Me.Controls.Add(Me.arrlbl)
        Me.Controls.Add(Me.deplbl)
        Me.Controls.Add(Me.alt)
        Me.Controls.Add(Me.arr)
        Me.Controls.Add(Me.dep)
        Me.Controls.Add(Me.GetFPL)
        Me.Controls.Add(Me.lblvid)
        Me.Controls.Add(Me.lblcs)
        Me.Controls.Add(Me.vid_ivao)
        Me.Controls.Add(Me.va_cs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(6)
        Me.Name = "Pirep_VA"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ZENVATRO VA IVAO PIREP"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents va_cs As TextBox
    Friend WithEvents vid_ivao As TextBox
    Friend WithEvents lblcs As Label
    Friend WithEvents lblvid As Label
    Friend WithEvents GetFPL As Button
    Friend WithEvents dep As TextBox
    Friend WithEvents arr As TextBox
    Friend WithEvents alt As TextBox
    Friend WithEvents deplbl As Label
    Friend WithEvents arrlbl As Label
    Friend WithEvents altlbl As Label
    Friend WithEvents route As TextBox
    Friend WithEvents Routelbl As Label
    Friend WithEvents deptimelbl As Label
    Friend WithEvents lblflrules As Label
    Friend WithEvents hdeptime As TextBox
    Friend WithEvents flrules As TextBox
    Friend WithEvents lblac As Label
    Friend WithEvents ac As TextBox
    Friend WithEvents lblfuel As Label
    Friend WithEvents fuel As TextBox
    Friend WithEvents lbllandtime As Label
    Friend WithEvents hlandtime As TextBox
    Friend WithEvents lbldistance As Label
    Friend WithEvents distance As TextBox
    Friend WithEvents nm As Label
    Friend WithEvents landingrate As TextBox
    Friend WithEvents lbllandingrate As Label
    Friend WithEvents lblenroute As Label
    Friend WithEvents enroute As TextBox
    Friend WithEvents lbltas As Label
    Friend WithEvents tas As TextBox
    Friend WithEvents lblfl As Label
    Friend WithEvents fl As TextBox
    Friend WithEvents lbllanded As Label
    Friend WithEvents landed As TextBox
    Friend WithEvents unit As TextBox
    Friend WithEvents lblunit As Label
    Friend WithEvents lbldof As Label
    Friend WithEvents sendfpl As Button
    Friend WithEvents dof As DateTimePicker
    Friend WithEvents Label1 As Label
    Friend WithEvents mdeptime As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents mlandtime As TextBox
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
