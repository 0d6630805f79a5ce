<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class FormCONVUTMGEO
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CMDCALCULA As System.Windows.Forms.Button
    Public WithEvents TXTUTMX As System.Windows.Forms.TextBox
    Public WithEvents TXTUTMY As System.Windows.Forms.TextBox
    Public WithEvents TXTLOG As System.Windows.Forms.TextBox
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox6 As System.Windows.Forms.ComboBox
    Public WithEvents CMDSAIR As System.Windows.Forms.Button
    Public WithEvents TXTLOM As System.Windows.Forms.TextBox
    Public WithEvents TXTLOS As System.Windows.Forms.TextBox
    Public WithEvents TXTLAG As System.Windows.Forms.TextBox
    Public WithEvents TXTLAM As System.Windows.Forms.TextBox
    Public WithEvents TXTLAS As System.Windows.Forms.TextBox
    Public WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Public WithEvents RTCONV As System.Windows.Forms.TextBox
    Public WithEvents LBLX As System.Windows.Forms.Label
    Public WithEvents LBLY As System.Windows.Forms.Label
    Public WithEvents LBLHEMISFERIO As System.Windows.Forms.Label
    Public WithEvents LBLMERIDIANO As System.Windows.Forms.Label
    Public WithEvents LBLLONGITUDE As System.Windows.Forms.Label
    Public WithEvents LBLLATITUDE As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LBLCONV0A As System.Windows.Forms.Label
    Public WithEvents LBLCONV0B As System.Windows.Forms.Label
    Public WithEvents LBLCONV1A As System.Windows.Forms.Label
    Public WithEvents LBLCONV1B As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CMDCALCULA = New System.Windows.Forms.Button
        Me.TXTUTMX = New System.Windows.Forms.TextBox
        Me.TXTUTMY = New System.Windows.Forms.TextBox
        Me.TXTLOG = New System.Windows.Forms.TextBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.ComboBox6 = New System.Windows.Forms.ComboBox
        Me.CMDSAIR = New System.Windows.Forms.Button
        Me.TXTLOM = New System.Windows.Forms.TextBox
        Me.TXTLOS = New System.Windows.Forms.TextBox
        Me.TXTLAG = New System.Windows.Forms.TextBox
        Me.TXTLAM = New System.Windows.Forms.TextBox
        Me.TXTLAS = New System.Windows.Forms.TextBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.RTCONV = New System.Windows.Forms.TextBox
        Me.LBLX = New System.Windows.Forms.Label
        Me.LBLY = New System.Windows.Forms.Label
        Me.LBLHEMISFERIO = New System.Windows.Forms.Label
        Me.LBLMERIDIANO = New System.Windows.Forms.Label
        Me.LBLLONGITUDE = New System.Windows.Forms.Label
        Me.LBLLATITUDE = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.LBLCONV0A = New System.Windows.Forms.Label
        Me.LBLCONV0B = New System.Windows.Forms.Label
        Me.LBLCONV1A = New System.Windows.Forms.Label
        Me.LBLCONV1B = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboBox7 = New System.Windows.Forms.ComboBox
        Me.TXTFUSO = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CMDCALCULA
        '
        Me.CMDCALCULA.BackColor = System.Drawing.SystemColors.Control
        Me.CMDCALCULA.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDCALCULA.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDCALCULA.Location = New System.Drawing.Point(24, 200)
        Me.CMDCALCULA.Name = "CMDCALCULA"
        Me.CMDCALCULA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDCALCULA.Size = New System.Drawing.Size(217, 44)
        Me.CMDCALCULA.TabIndex = 15
        Me.CMDCALCULA.Text = "CALCULAR"
        Me.CMDCALCULA.UseVisualStyleBackColor = False
        '
        'TXTUTMX
        '
        Me.TXTUTMX.AcceptsReturn = True
        Me.TXTUTMX.BackColor = System.Drawing.SystemColors.Window
        Me.TXTUTMX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTUTMX.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTUTMX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTUTMX.Location = New System.Drawing.Point(24, 120)
        Me.TXTUTMX.MaxLength = 0
        Me.TXTUTMX.Name = "TXTUTMX"
        Me.TXTUTMX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTUTMX.Size = New System.Drawing.Size(114, 23)
        Me.TXTUTMX.TabIndex = 5
        Me.TXTUTMX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTUTMY
        '
        Me.TXTUTMY.AcceptsReturn = True
        Me.TXTUTMY.BackColor = System.Drawing.SystemColors.Window
        Me.TXTUTMY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTUTMY.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTUTMY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTUTMY.Location = New System.Drawing.Point(24, 168)
        Me.TXTUTMY.MaxLength = 0
        Me.TXTUTMY.Name = "TXTUTMY"
        Me.TXTUTMY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTUTMY.Size = New System.Drawing.Size(114, 23)
        Me.TXTUTMY.TabIndex = 6
        Me.TXTUTMY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTLOG
        '
        Me.TXTLOG.AcceptsReturn = True
        Me.TXTLOG.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLOG.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLOG.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLOG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLOG.Location = New System.Drawing.Point(176, 120)
        Me.TXTLOG.MaxLength = 0
        Me.TXTLOG.Name = "TXTLOG"
        Me.TXTLOG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLOG.Size = New System.Drawing.Size(47, 23)
        Me.TXTLOG.TabIndex = 7
        Me.TXTLOG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox1.Location = New System.Drawing.Point(24, 29)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox1.Size = New System.Drawing.Size(216, 27)
        Me.ComboBox1.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox2.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox2.Location = New System.Drawing.Point(24, 80)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox2.Size = New System.Drawing.Size(216, 21)
        Me.ComboBox2.TabIndex = 1
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox4.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox4.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox4.Location = New System.Drawing.Point(337, 32)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox4.Size = New System.Drawing.Size(47, 21)
        Me.ComboBox4.TabIndex = 2
        '
        'ComboBox5
        '
        Me.ComboBox5.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox5.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox5.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox5.Location = New System.Drawing.Point(336, 120)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox5.Size = New System.Drawing.Size(47, 21)
        Me.ComboBox5.TabIndex = 10
        '
        'ComboBox6
        '
        Me.ComboBox6.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox6.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox6.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox6.Location = New System.Drawing.Point(336, 168)
        Me.ComboBox6.Name = "ComboBox6"
        Me.ComboBox6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox6.Size = New System.Drawing.Size(47, 21)
        Me.ComboBox6.TabIndex = 14
        '
        'CMDSAIR
        '
        Me.CMDSAIR.BackColor = System.Drawing.SystemColors.Control
        Me.CMDSAIR.Cursor = System.Windows.Forms.Cursors.Default
        Me.CMDSAIR.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CMDSAIR.Location = New System.Drawing.Point(264, 200)
        Me.CMDSAIR.Name = "CMDSAIR"
        Me.CMDSAIR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CMDSAIR.Size = New System.Drawing.Size(120, 44)
        Me.CMDSAIR.TabIndex = 19
        Me.CMDSAIR.Text = "S A I R"
        Me.CMDSAIR.UseVisualStyleBackColor = False
        '
        'TXTLOM
        '
        Me.TXTLOM.AcceptsReturn = True
        Me.TXTLOM.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLOM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLOM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLOM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLOM.Location = New System.Drawing.Point(232, 120)
        Me.TXTLOM.MaxLength = 0
        Me.TXTLOM.Name = "TXTLOM"
        Me.TXTLOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLOM.Size = New System.Drawing.Size(34, 23)
        Me.TXTLOM.TabIndex = 8
        Me.TXTLOM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTLOS
        '
        Me.TXTLOS.AcceptsReturn = True
        Me.TXTLOS.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLOS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLOS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLOS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLOS.Location = New System.Drawing.Point(272, 120)
        Me.TXTLOS.MaxLength = 0
        Me.TXTLOS.Name = "TXTLOS"
        Me.TXTLOS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLOS.Size = New System.Drawing.Size(54, 23)
        Me.TXTLOS.TabIndex = 9
        Me.TXTLOS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTLAG
        '
        Me.TXTLAG.AcceptsReturn = True
        Me.TXTLAG.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLAG.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLAG.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLAG.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLAG.Location = New System.Drawing.Point(176, 168)
        Me.TXTLAG.MaxLength = 0
        Me.TXTLAG.Name = "TXTLAG"
        Me.TXTLAG.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLAG.Size = New System.Drawing.Size(47, 23)
        Me.TXTLAG.TabIndex = 11
        Me.TXTLAG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTLAM
        '
        Me.TXTLAM.AcceptsReturn = True
        Me.TXTLAM.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLAM.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLAM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLAM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLAM.Location = New System.Drawing.Point(232, 168)
        Me.TXTLAM.MaxLength = 0
        Me.TXTLAM.Name = "TXTLAM"
        Me.TXTLAM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLAM.Size = New System.Drawing.Size(34, 23)
        Me.TXTLAM.TabIndex = 12
        Me.TXTLAM.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TXTLAS
        '
        Me.TXTLAS.AcceptsReturn = True
        Me.TXTLAS.BackColor = System.Drawing.SystemColors.Window
        Me.TXTLAS.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTLAS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTLAS.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTLAS.Location = New System.Drawing.Point(272, 168)
        Me.TXTLAS.MaxLength = 0
        Me.TXTLAS.Name = "TXTLAS"
        Me.TXTLAS.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTLAS.Size = New System.Drawing.Size(54, 23)
        Me.TXTLAS.TabIndex = 13
        Me.TXTLAS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox3.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox3.Enabled = False
        Me.ComboBox3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox3.Location = New System.Drawing.Point(343, 80)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox3.Size = New System.Drawing.Size(37, 21)
        Me.ComboBox3.TabIndex = 4
        '
        'RTCONV
        '
        Me.RTCONV.AcceptsReturn = True
        Me.RTCONV.BackColor = System.Drawing.SystemColors.Window
        Me.RTCONV.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.RTCONV.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RTCONV.ForeColor = System.Drawing.SystemColors.WindowText
        Me.RTCONV.Location = New System.Drawing.Point(406, 32)
        Me.RTCONV.MaxLength = 0
        Me.RTCONV.Multiline = True
        Me.RTCONV.Name = "RTCONV"
        Me.RTCONV.ReadOnly = True
        Me.RTCONV.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.RTCONV.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.RTCONV.Size = New System.Drawing.Size(363, 212)
        Me.RTCONV.TabIndex = 35
        Me.RTCONV.WordWrap = False
        '
        'LBLX
        '
        Me.LBLX.BackColor = System.Drawing.SystemColors.Control
        Me.LBLX.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLX.Location = New System.Drawing.Point(32, 104)
        Me.LBLX.Name = "LBLX"
        Me.LBLX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLX.Size = New System.Drawing.Size(104, 14)
        Me.LBLX.TabIndex = 16
        Me.LBLX.Text = "UTM ESTE (X)"
        '
        'LBLY
        '
        Me.LBLY.BackColor = System.Drawing.SystemColors.Control
        Me.LBLY.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLY.Location = New System.Drawing.Point(32, 152)
        Me.LBLY.Name = "LBLY"
        Me.LBLY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLY.Size = New System.Drawing.Size(104, 14)
        Me.LBLY.TabIndex = 17
        Me.LBLY.Text = "UTM NORTE (Y)"
        '
        'LBLHEMISFERIO
        '
        Me.LBLHEMISFERIO.BackColor = System.Drawing.SystemColors.Control
        Me.LBLHEMISFERIO.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLHEMISFERIO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLHEMISFERIO.Location = New System.Drawing.Point(320, 16)
        Me.LBLHEMISFERIO.Name = "LBLHEMISFERIO"
        Me.LBLHEMISFERIO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLHEMISFERIO.Size = New System.Drawing.Size(72, 16)
        Me.LBLHEMISFERIO.TabIndex = 18
        Me.LBLHEMISFERIO.Text = "HEMISFERIO"
        '
        'LBLMERIDIANO
        '
        Me.LBLMERIDIANO.BackColor = System.Drawing.SystemColors.Control
        Me.LBLMERIDIANO.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLMERIDIANO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLMERIDIANO.Location = New System.Drawing.Point(249, 64)
        Me.LBLMERIDIANO.Name = "LBLMERIDIANO"
        Me.LBLMERIDIANO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLMERIDIANO.Size = New System.Drawing.Size(151, 16)
        Me.LBLMERIDIANO.TabIndex = 20
        Me.LBLMERIDIANO.Text = "FUSO / MERIDIANO-CENTRAL"
        '
        'LBLLONGITUDE
        '
        Me.LBLLONGITUDE.BackColor = System.Drawing.SystemColors.Control
        Me.LBLLONGITUDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLLONGITUDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLLONGITUDE.Location = New System.Drawing.Point(176, 104)
        Me.LBLLONGITUDE.Name = "LBLLONGITUDE"
        Me.LBLLONGITUDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLLONGITUDE.Size = New System.Drawing.Size(208, 14)
        Me.LBLLONGITUDE.TabIndex = 21
        Me.LBLLONGITUDE.Text = "LONGITUDE ...................................."
        '
        'LBLLATITUDE
        '
        Me.LBLLATITUDE.BackColor = System.Drawing.SystemColors.Control
        Me.LBLLATITUDE.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLLATITUDE.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLLATITUDE.Location = New System.Drawing.Point(176, 152)
        Me.LBLLATITUDE.Name = "LBLLATITUDE"
        Me.LBLLATITUDE.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLLATITUDE.Size = New System.Drawing.Size(208, 14)
        Me.LBLLATITUDE.TabIndex = 22
        Me.LBLLATITUDE.Text = "LATITUDE ......................................"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(24, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(192, 14)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "TIPO DE CONVERSÃO"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(24, 64)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(200, 14)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "DATUM / ELIPSOIDE"
        '
        'LBLCONV0A
        '
        Me.LBLCONV0A.BackColor = System.Drawing.SystemColors.Control
        Me.LBLCONV0A.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLCONV0A.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCONV0A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLCONV0A.Location = New System.Drawing.Point(136, 120)
        Me.LBLCONV0A.Name = "LBLCONV0A"
        Me.LBLCONV0A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLCONV0A.Size = New System.Drawing.Size(40, 24)
        Me.LBLCONV0A.TabIndex = 25
        Me.LBLCONV0A.Text = "<---"
        Me.LBLCONV0A.Visible = False
        '
        'LBLCONV0B
        '
        Me.LBLCONV0B.BackColor = System.Drawing.SystemColors.Control
        Me.LBLCONV0B.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLCONV0B.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCONV0B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLCONV0B.Location = New System.Drawing.Point(136, 168)
        Me.LBLCONV0B.Name = "LBLCONV0B"
        Me.LBLCONV0B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLCONV0B.Size = New System.Drawing.Size(40, 24)
        Me.LBLCONV0B.TabIndex = 26
        Me.LBLCONV0B.Text = "<---"
        Me.LBLCONV0B.Visible = False
        '
        'LBLCONV1A
        '
        Me.LBLCONV1A.BackColor = System.Drawing.SystemColors.Control
        Me.LBLCONV1A.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLCONV1A.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCONV1A.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLCONV1A.Location = New System.Drawing.Point(136, 120)
        Me.LBLCONV1A.Name = "LBLCONV1A"
        Me.LBLCONV1A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLCONV1A.Size = New System.Drawing.Size(40, 24)
        Me.LBLCONV1A.TabIndex = 27
        Me.LBLCONV1A.Text = "--->"
        Me.LBLCONV1A.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LBLCONV1A.Visible = False
        '
        'LBLCONV1B
        '
        Me.LBLCONV1B.BackColor = System.Drawing.SystemColors.Control
        Me.LBLCONV1B.Cursor = System.Windows.Forms.Cursors.Default
        Me.LBLCONV1B.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBLCONV1B.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LBLCONV1B.Location = New System.Drawing.Point(136, 168)
        Me.LBLCONV1B.Name = "LBLCONV1B"
        Me.LBLCONV1B.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LBLCONV1B.Size = New System.Drawing.Size(40, 24)
        Me.LBLCONV1B.TabIndex = 28
        Me.LBLCONV1B.Text = "--->"
        Me.LBLCONV1B.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.LBLCONV1B.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(224, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(8, 22)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "°"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(264, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(8, 22)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "'"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(328, 120)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(8, 22)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = """"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(224, 168)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(8, 22)
        Me.Label7.TabIndex = 32
        Me.Label7.Text = "°"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(264, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(8, 22)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "'"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(328, 168)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(8, 22)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = """"
        '
        'ComboBox7
        '
        Me.ComboBox7.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox7.Cursor = System.Windows.Forms.Cursors.Default
        Me.ComboBox7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox7.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ComboBox7.Location = New System.Drawing.Point(290, 80)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ComboBox7.Size = New System.Drawing.Size(47, 24)
        Me.ComboBox7.TabIndex = 36
        '
        'TXTFUSO
        '
        Me.TXTFUSO.AcceptsReturn = True
        Me.TXTFUSO.BackColor = System.Drawing.SystemColors.Window
        Me.TXTFUSO.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TXTFUSO.Enabled = False
        Me.TXTFUSO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TXTFUSO.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TXTFUSO.Location = New System.Drawing.Point(250, 80)
        Me.TXTFUSO.MaxLength = 0
        Me.TXTFUSO.Name = "TXTFUSO"
        Me.TXTFUSO.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TXTFUSO.Size = New System.Drawing.Size(34, 21)
        Me.TXTFUSO.TabIndex = 37
        Me.TXTFUSO.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'FormCONVUTMGEO
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(780, 259)
        Me.Controls.Add(Me.TXTFUSO)
        Me.Controls.Add(Me.ComboBox7)
        Me.Controls.Add(Me.CMDCALCULA)
        Me.Controls.Add(Me.TXTUTMX)
        Me.Controls.Add(Me.TXTUTMY)
        Me.Controls.Add(Me.TXTLOG)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.ComboBox6)
        Me.Controls.Add(Me.CMDSAIR)
        Me.Controls.Add(Me.TXTLOM)
        Me.Controls.Add(Me.TXTLOS)
        Me.Controls.Add(Me.TXTLAG)
        Me.Controls.Add(Me.TXTLAM)
        Me.Controls.Add(Me.TXTLAS)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.RTCONV)
        Me.Controls.Add(Me.LBLX)
        Me.Controls.Add(Me.LBLY)
        Me.Controls.Add(Me.LBLHEMISFERIO)
        Me.Controls.Add(Me.LBLMERIDIANO)
        Me.Controls.Add(Me.LBLLONGITUDE)
        Me.Controls.Add(Me.LBLLATITUDE)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LBLCONV0A)
        Me.Controls.Add(Me.LBLCONV0B)
        Me.Controls.Add(Me.LBLCONV1A)
        Me.Controls.Add(Me.LBLCONV1B)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 19)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormCONVUTMGEO"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Public WithEvents TXTFUSO As System.Windows.Forms.TextBox
End Class
