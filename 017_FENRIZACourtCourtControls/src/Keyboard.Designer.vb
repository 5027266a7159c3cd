<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Keyboard
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnClear = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSelectAll = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton52 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton51 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton50 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnUp = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton48 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton47 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnEnter = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btnSpace = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton44 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton43 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton42 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton41 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton40 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton39 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton38 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton37 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton36 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton35 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton34 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton33 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton32 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton31 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton30 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton29 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton28 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton27 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton26 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton25 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton24 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton22 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton21 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton20 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton19 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton18 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton17 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton16 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton15 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton14 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton13 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton12 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton11 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton10 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton9 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton8 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton7 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton6 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton5 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton4 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton3 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn3 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn2 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.btn1 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.pnlBase = New System.Windows.Forms.Panel()
        Me.btnE = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.GlassButton23 = New FENRIZA.Court.CourtControls.Touch.GlassButton()
        Me.pnlBase.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnClear.Location = New System.Drawing.Point(814, 207)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(106, 55)
        Me.btnClear.TabIndex = 188
        Me.btnClear.Tag = "clear"
        Me.btnClear.Text = "CLEAR"
        '
        'btnSelectAll
        '
        Me.btnSelectAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSelectAll.ForeColor = System.Drawing.Color.Black
        Me.btnSelectAll.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSelectAll.Location = New System.Drawing.Point(814, 146)
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.btnSelectAll.Size = New System.Drawing.Size(106, 55)
        Me.btnSelectAll.TabIndex = 187
        Me.btnSelectAll.Tag = "clear"
        Me.btnSelectAll.Text = "SELECT ALL"
        '
        'GlassButton52
        '
        Me.GlassButton52.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton52.ForeColor = System.Drawing.Color.Black
        Me.GlassButton52.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton52.Location = New System.Drawing.Point(804, 240)
        Me.GlassButton52.Name = "GlassButton52"
        Me.GlassButton52.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton52.TabIndex = 186
        Me.GlassButton52.Tag = "clear"
        Me.GlassButton52.Text = "v"
        Me.GlassButton52.Visible = False
        '
        'GlassButton51
        '
        Me.GlassButton51.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton51.ForeColor = System.Drawing.Color.Black
        Me.GlassButton51.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton51.Location = New System.Drawing.Point(865, 207)
        Me.GlassButton51.Name = "GlassButton51"
        Me.GlassButton51.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton51.TabIndex = 185
        Me.GlassButton51.Tag = "clear"
        Me.GlassButton51.Text = ">"
        Me.GlassButton51.Visible = False
        '
        'GlassButton50
        '
        Me.GlassButton50.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton50.ForeColor = System.Drawing.Color.Black
        Me.GlassButton50.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton50.Location = New System.Drawing.Point(743, 207)
        Me.GlassButton50.Name = "GlassButton50"
        Me.GlassButton50.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton50.TabIndex = 184
        Me.GlassButton50.Tag = "clear"
        Me.GlassButton50.Text = "<"
        Me.GlassButton50.Visible = False
        '
        'btnUp
        '
        Me.btnUp.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnUp.ForeColor = System.Drawing.Color.Black
        Me.btnUp.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnUp.Location = New System.Drawing.Point(804, 169)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(55, 55)
        Me.btnUp.TabIndex = 183
        Me.btnUp.Tag = "clear"
        Me.btnUp.Text = "^"
        Me.btnUp.Visible = False
        '
        'GlassButton48
        '
        Me.GlassButton48.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton48.ForeColor = System.Drawing.Color.Black
        Me.GlassButton48.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton48.Location = New System.Drawing.Point(674, 186)
        Me.GlassButton48.Name = "GlassButton48"
        Me.GlassButton48.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton48.TabIndex = 182
        Me.GlassButton48.Tag = "clear"
        Me.GlassButton48.Text = "?"
        '
        'GlassButton47
        '
        Me.GlassButton47.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton47.ForeColor = System.Drawing.Color.Black
        Me.GlassButton47.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton47.Location = New System.Drawing.Point(723, 125)
        Me.GlassButton47.Name = "GlassButton47"
        Me.GlassButton47.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton47.TabIndex = 181
        Me.GlassButton47.Tag = "clear"
        Me.GlassButton47.Text = Global.Microsoft.VisualBasic.ChrW(34)
        '
        'btnEnter
        '
        Me.btnEnter.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnEnter.ForeColor = System.Drawing.Color.Black
        Me.btnEnter.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnEnter.Location = New System.Drawing.Point(751, 64)
        Me.btnEnter.Name = "btnEnter"
        Me.btnEnter.Size = New System.Drawing.Size(84, 55)
        Me.btnEnter.TabIndex = 180
        Me.btnEnter.Tag = "clear"
        Me.btnEnter.Text = "ENTER"
        '
        'btnSpace
        '
        Me.btnSpace.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnSpace.ForeColor = System.Drawing.Color.Black
        Me.btnSpace.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnSpace.Location = New System.Drawing.Point(149, 247)
        Me.btnSpace.Name = "btnSpace"
        Me.btnSpace.Size = New System.Drawing.Size(446, 55)
        Me.btnSpace.TabIndex = 179
        Me.btnSpace.Tag = "clear"
        '
        'GlassButton44
        '
        Me.GlassButton44.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton44.ForeColor = System.Drawing.Color.Black
        Me.GlassButton44.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton44.Location = New System.Drawing.Point(613, 186)
        Me.GlassButton44.Name = "GlassButton44"
        Me.GlassButton44.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton44.TabIndex = 178
        Me.GlassButton44.Tag = "clear"
        Me.GlassButton44.Text = "/"
        '
        'GlassButton43
        '
        Me.GlassButton43.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton43.ForeColor = System.Drawing.Color.Black
        Me.GlassButton43.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton43.Location = New System.Drawing.Point(662, 125)
        Me.GlassButton43.Name = "GlassButton43"
        Me.GlassButton43.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton43.TabIndex = 177
        Me.GlassButton43.Tag = "clear"
        Me.GlassButton43.Text = "'"
        '
        'GlassButton42
        '
        Me.GlassButton42.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton42.ForeColor = System.Drawing.Color.Black
        Me.GlassButton42.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton42.Location = New System.Drawing.Point(552, 186)
        Me.GlassButton42.Name = "GlassButton42"
        Me.GlassButton42.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton42.TabIndex = 176
        Me.GlassButton42.Tag = "clear"
        Me.GlassButton42.Text = "."
        '
        'GlassButton41
        '
        Me.GlassButton41.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton41.ForeColor = System.Drawing.Color.Black
        Me.GlassButton41.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton41.Location = New System.Drawing.Point(491, 186)
        Me.GlassButton41.Name = "GlassButton41"
        Me.GlassButton41.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton41.TabIndex = 175
        Me.GlassButton41.Tag = "clear"
        Me.GlassButton41.Text = ","
        '
        'GlassButton40
        '
        Me.GlassButton40.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton40.ForeColor = System.Drawing.Color.Black
        Me.GlassButton40.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton40.Location = New System.Drawing.Point(430, 186)
        Me.GlassButton40.Name = "GlassButton40"
        Me.GlassButton40.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton40.TabIndex = 174
        Me.GlassButton40.Tag = "clear"
        Me.GlassButton40.Text = "M"
        '
        'GlassButton39
        '
        Me.GlassButton39.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton39.ForeColor = System.Drawing.Color.Black
        Me.GlassButton39.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton39.Location = New System.Drawing.Point(369, 186)
        Me.GlassButton39.Name = "GlassButton39"
        Me.GlassButton39.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton39.TabIndex = 173
        Me.GlassButton39.Tag = "clear"
        Me.GlassButton39.Text = "N"
        '
        'GlassButton38
        '
        Me.GlassButton38.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton38.ForeColor = System.Drawing.Color.Black
        Me.GlassButton38.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton38.Location = New System.Drawing.Point(308, 186)
        Me.GlassButton38.Name = "GlassButton38"
        Me.GlassButton38.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton38.TabIndex = 172
        Me.GlassButton38.Tag = "clear"
        Me.GlassButton38.Text = "B"
        '
        'GlassButton37
        '
        Me.GlassButton37.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton37.ForeColor = System.Drawing.Color.Black
        Me.GlassButton37.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton37.Location = New System.Drawing.Point(247, 186)
        Me.GlassButton37.Name = "GlassButton37"
        Me.GlassButton37.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton37.TabIndex = 171
        Me.GlassButton37.Tag = "clear"
        Me.GlassButton37.Text = "V"
        '
        'GlassButton36
        '
        Me.GlassButton36.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton36.ForeColor = System.Drawing.Color.Black
        Me.GlassButton36.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton36.Location = New System.Drawing.Point(186, 186)
        Me.GlassButton36.Name = "GlassButton36"
        Me.GlassButton36.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton36.TabIndex = 170
        Me.GlassButton36.Tag = "clear"
        Me.GlassButton36.Text = "C"
        '
        'GlassButton35
        '
        Me.GlassButton35.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton35.ForeColor = System.Drawing.Color.Black
        Me.GlassButton35.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton35.Location = New System.Drawing.Point(125, 186)
        Me.GlassButton35.Name = "GlassButton35"
        Me.GlassButton35.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton35.TabIndex = 169
        Me.GlassButton35.Tag = "clear"
        Me.GlassButton35.Text = "X"
        '
        'GlassButton34
        '
        Me.GlassButton34.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton34.ForeColor = System.Drawing.Color.Black
        Me.GlassButton34.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton34.Location = New System.Drawing.Point(601, 125)
        Me.GlassButton34.Name = "GlassButton34"
        Me.GlassButton34.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton34.TabIndex = 168
        Me.GlassButton34.Tag = "clear"
        Me.GlassButton34.Text = ";"
        '
        'GlassButton33
        '
        Me.GlassButton33.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton33.ForeColor = System.Drawing.Color.Black
        Me.GlassButton33.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton33.Location = New System.Drawing.Point(540, 125)
        Me.GlassButton33.Name = "GlassButton33"
        Me.GlassButton33.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton33.TabIndex = 167
        Me.GlassButton33.Tag = "clear"
        Me.GlassButton33.Text = "L"
        '
        'GlassButton32
        '
        Me.GlassButton32.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton32.ForeColor = System.Drawing.Color.Black
        Me.GlassButton32.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton32.Location = New System.Drawing.Point(479, 125)
        Me.GlassButton32.Name = "GlassButton32"
        Me.GlassButton32.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton32.TabIndex = 166
        Me.GlassButton32.Tag = "clear"
        Me.GlassButton32.Text = "K"
        '
        'GlassButton31
        '
        Me.GlassButton31.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton31.ForeColor = System.Drawing.Color.Black
        Me.GlassButton31.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton31.Location = New System.Drawing.Point(418, 125)
        Me.GlassButton31.Name = "GlassButton31"
        Me.GlassButton31.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton31.TabIndex = 165
        Me.GlassButton31.Tag = "clear"
        Me.GlassButton31.Text = "J"
        '
        'GlassButton30
        '
        Me.GlassButton30.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton30.ForeColor = System.Drawing.Color.Black
        Me.GlassButton30.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton30.Location = New System.Drawing.Point(357, 125)
        Me.GlassButton30.Name = "GlassButton30"
        Me.GlassButton30.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton30.TabIndex = 164
        Me.GlassButton30.Tag = "clear"
        Me.GlassButton30.Text = "H"
        '
        'GlassButton29
        '
        Me.GlassButton29.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton29.ForeColor = System.Drawing.Color.Black
        Me.GlassButton29.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton29.Location = New System.Drawing.Point(296, 125)
        Me.GlassButton29.Name = "GlassButton29"
        Me.GlassButton29.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton29.TabIndex = 163
        Me.GlassButton29.Tag = "clear"
        Me.GlassButton29.Text = "G"
        '
        'GlassButton28
        '
        Me.GlassButton28.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton28.ForeColor = System.Drawing.Color.Black
        Me.GlassButton28.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton28.Location = New System.Drawing.Point(235, 125)
        Me.GlassButton28.Name = "GlassButton28"
        Me.GlassButton28.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton28.TabIndex = 162
        Me.GlassButton28.Tag = "clear"
        Me.GlassButton28.Text = "F"
        '
        'GlassButton27
        '
        Me.GlassButton27.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton27.ForeColor = System.Drawing.Color.Black
        Me.GlassButton27.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton27.Location = New System.Drawing.Point(174, 125)
        Me.GlassButton27.Name = "GlassButton27"
        Me.GlassButton27.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton27.TabIndex = 161
        Me.GlassButton27.Tag = "clear"
        Me.GlassButton27.Text = "D"
        '
        'GlassButton26
        '
        Me.GlassButton26.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton26.ForeColor = System.Drawing.Color.Black
        Me.GlassButton26.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton26.Location = New System.Drawing.Point(113, 125)
        Me.GlassButton26.Name = "GlassButton26"
        Me.GlassButton26.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton26.TabIndex = 160
        Me.GlassButton26.Tag = "clear"
        Me.GlassButton26.Text = "S"
        '
        'GlassButton25
        '
        Me.GlassButton25.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton25.ForeColor = System.Drawing.Color.Black
        Me.GlassButton25.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton25.Location = New System.Drawing.Point(64, 186)
        Me.GlassButton25.Name = "GlassButton25"
        Me.GlassButton25.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton25.TabIndex = 159
        Me.GlassButton25.Tag = "clear"
        Me.GlassButton25.Text = "Z"
        '
        'GlassButton24
        '
        Me.GlassButton24.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton24.ForeColor = System.Drawing.Color.Black
        Me.GlassButton24.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton24.Location = New System.Drawing.Point(52, 125)
        Me.GlassButton24.Name = "GlassButton24"
        Me.GlassButton24.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton24.TabIndex = 158
        Me.GlassButton24.Tag = "clear"
        Me.GlassButton24.Text = "A"
        '
        'GlassButton22
        '
        Me.GlassButton22.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton22.ForeColor = System.Drawing.Color.Black
        Me.GlassButton22.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton22.Location = New System.Drawing.Point(629, 64)
        Me.GlassButton22.Name = "GlassButton22"
        Me.GlassButton22.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton22.TabIndex = 156
        Me.GlassButton22.Tag = "clear"
        Me.GlassButton22.Text = "P"
        '
        'GlassButton21
        '
        Me.GlassButton21.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton21.ForeColor = System.Drawing.Color.Black
        Me.GlassButton21.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton21.Location = New System.Drawing.Point(568, 64)
        Me.GlassButton21.Name = "GlassButton21"
        Me.GlassButton21.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton21.TabIndex = 155
        Me.GlassButton21.Tag = "clear"
        Me.GlassButton21.Text = "O"
        '
        'GlassButton20
        '
        Me.GlassButton20.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton20.ForeColor = System.Drawing.Color.Black
        Me.GlassButton20.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton20.Location = New System.Drawing.Point(507, 64)
        Me.GlassButton20.Name = "GlassButton20"
        Me.GlassButton20.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton20.TabIndex = 154
        Me.GlassButton20.Tag = "clear"
        Me.GlassButton20.Text = "I"
        '
        'GlassButton19
        '
        Me.GlassButton19.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton19.ForeColor = System.Drawing.Color.Black
        Me.GlassButton19.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton19.Location = New System.Drawing.Point(446, 64)
        Me.GlassButton19.Name = "GlassButton19"
        Me.GlassButton19.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton19.TabIndex = 153
        Me.GlassButton19.Tag = "clear"
        Me.GlassButton19.Text = "U"
        '
        'GlassButton18
        '
        Me.GlassButton18.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton18.ForeColor = System.Drawing.Color.Black
        Me.GlassButton18.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton18.Location = New System.Drawing.Point(385, 64)
        Me.GlassButton18.Name = "GlassButton18"
        Me.GlassButton18.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton18.TabIndex = 152
        Me.GlassButton18.Tag = "clear"
        Me.GlassButton18.Text = "Y"
        '
        'GlassButton17
        '
        Me.GlassButton17.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton17.ForeColor = System.Drawing.Color.Black
        Me.GlassButton17.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton17.Location = New System.Drawing.Point(324, 64)
        Me.GlassButton17.Name = "GlassButton17"
        Me.GlassButton17.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton17.TabIndex = 151
        Me.GlassButton17.Tag = "clear"
        Me.GlassButton17.Text = "T"
        '
        'GlassButton16
        '
        Me.GlassButton16.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton16.ForeColor = System.Drawing.Color.Black
        Me.GlassButton16.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton16.Location = New System.Drawing.Point(263, 64)
        Me.GlassButton16.Name = "GlassButton16"
        Me.GlassButton16.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton16.TabIndex = 150
        Me.GlassButton16.Tag = "clear"
        Me.GlassButton16.Text = "T"
        '
        'GlassButton15
        '
        Me.GlassButton15.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton15.ForeColor = System.Drawing.Color.Black
        Me.GlassButton15.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton15.Location = New System.Drawing.Point(202, 64)
        Me.GlassButton15.Name = "GlassButton15"
        Me.GlassButton15.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton15.TabIndex = 149
        Me.GlassButton15.Tag = "clear"
        Me.GlassButton15.Text = "R"
        '
        'GlassButton14
        '
        Me.GlassButton14.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton14.ForeColor = System.Drawing.Color.Black
        Me.GlassButton14.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton14.Location = New System.Drawing.Point(80, 64)
        Me.GlassButton14.Name = "GlassButton14"
        Me.GlassButton14.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton14.TabIndex = 148
        Me.GlassButton14.Tag = "clear"
        Me.GlassButton14.Text = "W"
        '
        'GlassButton13
        '
        Me.GlassButton13.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton13.ForeColor = System.Drawing.Color.Black
        Me.GlassButton13.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton13.Location = New System.Drawing.Point(19, 64)
        Me.GlassButton13.Name = "GlassButton13"
        Me.GlassButton13.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton13.TabIndex = 147
        Me.GlassButton13.Tag = "clear"
        Me.GlassButton13.Text = "Q"
        '
        'GlassButton12
        '
        Me.GlassButton12.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton12.ForeColor = System.Drawing.Color.Black
        Me.GlassButton12.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton12.Location = New System.Drawing.Point(735, 3)
        Me.GlassButton12.Name = "GlassButton12"
        Me.GlassButton12.Size = New System.Drawing.Size(100, 55)
        Me.GlassButton12.TabIndex = 146
        Me.GlassButton12.Tag = "clear"
        Me.GlassButton12.Text = "<---"
        '
        'GlassButton11
        '
        Me.GlassButton11.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton11.ForeColor = System.Drawing.Color.Black
        Me.GlassButton11.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton11.Location = New System.Drawing.Point(674, 3)
        Me.GlassButton11.Name = "GlassButton11"
        Me.GlassButton11.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton11.TabIndex = 145
        Me.GlassButton11.Tag = "clear"
        Me.GlassButton11.Text = "="
        '
        'GlassButton10
        '
        Me.GlassButton10.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton10.ForeColor = System.Drawing.Color.Black
        Me.GlassButton10.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton10.Location = New System.Drawing.Point(613, 3)
        Me.GlassButton10.Name = "GlassButton10"
        Me.GlassButton10.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton10.TabIndex = 144
        Me.GlassButton10.Tag = "clear"
        Me.GlassButton10.Text = "-"
        '
        'GlassButton9
        '
        Me.GlassButton9.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton9.ForeColor = System.Drawing.Color.Black
        Me.GlassButton9.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton9.Location = New System.Drawing.Point(552, 3)
        Me.GlassButton9.Name = "GlassButton9"
        Me.GlassButton9.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton9.TabIndex = 143
        Me.GlassButton9.Tag = "clear"
        Me.GlassButton9.Text = "0"
        '
        'GlassButton8
        '
        Me.GlassButton8.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton8.ForeColor = System.Drawing.Color.Black
        Me.GlassButton8.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton8.Location = New System.Drawing.Point(491, 3)
        Me.GlassButton8.Name = "GlassButton8"
        Me.GlassButton8.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton8.TabIndex = 142
        Me.GlassButton8.Tag = "clear"
        Me.GlassButton8.Text = "9"
        '
        'GlassButton7
        '
        Me.GlassButton7.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton7.ForeColor = System.Drawing.Color.Black
        Me.GlassButton7.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton7.Location = New System.Drawing.Point(430, 3)
        Me.GlassButton7.Name = "GlassButton7"
        Me.GlassButton7.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton7.TabIndex = 141
        Me.GlassButton7.Tag = "clear"
        Me.GlassButton7.Text = "8"
        '
        'GlassButton6
        '
        Me.GlassButton6.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton6.ForeColor = System.Drawing.Color.Black
        Me.GlassButton6.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton6.Location = New System.Drawing.Point(369, 3)
        Me.GlassButton6.Name = "GlassButton6"
        Me.GlassButton6.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton6.TabIndex = 140
        Me.GlassButton6.Tag = "clear"
        Me.GlassButton6.Text = "7"
        '
        'GlassButton5
        '
        Me.GlassButton5.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton5.ForeColor = System.Drawing.Color.Black
        Me.GlassButton5.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton5.Location = New System.Drawing.Point(308, 3)
        Me.GlassButton5.Name = "GlassButton5"
        Me.GlassButton5.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton5.TabIndex = 139
        Me.GlassButton5.Tag = "clear"
        Me.GlassButton5.Text = "6"
        '
        'GlassButton4
        '
        Me.GlassButton4.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton4.ForeColor = System.Drawing.Color.Black
        Me.GlassButton4.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton4.Location = New System.Drawing.Point(247, 3)
        Me.GlassButton4.Name = "GlassButton4"
        Me.GlassButton4.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton4.TabIndex = 138
        Me.GlassButton4.Tag = "clear"
        Me.GlassButton4.Text = "5"
        '
        'GlassButton3
        '
        Me.GlassButton3.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton3.ForeColor = System.Drawing.Color.Black
        Me.GlassButton3.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton3.Location = New System.Drawing.Point(186, 3)
        Me.GlassButton3.Name = "GlassButton3"
        Me.GlassButton3.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton3.TabIndex = 137
        Me.GlassButton3.Tag = "clear"
        Me.GlassButton3.Text = "4"
        '
        'btn3
        '
        Me.btn3.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn3.ForeColor = System.Drawing.Color.Black
        Me.btn3.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn3.Location = New System.Drawing.Point(125, 3)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(55, 55)
        Me.btn3.TabIndex = 136
        Me.btn3.Tag = "clear"
        Me.btn3.Text = "3"
        '
        'btn2
        '
        Me.btn2.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn2.ForeColor = System.Drawing.Color.Black
        Me.btn2.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn2.Location = New System.Drawing.Point(64, 3)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(55, 55)
        Me.btn2.TabIndex = 135
        Me.btn2.Tag = "clear"
        Me.btn2.Text = "2"
        '
        'btn1
        '
        Me.btn1.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btn1.ForeColor = System.Drawing.Color.Black
        Me.btn1.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btn1.Location = New System.Drawing.Point(3, 3)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(55, 55)
        Me.btn1.TabIndex = 134
        Me.btn1.Tag = "clear"
        Me.btn1.Text = "1"
        '
        'pnlBase
        '
        Me.pnlBase.BackColor = System.Drawing.Color.AliceBlue
        Me.pnlBase.Controls.Add(Me.btnE)
        Me.pnlBase.Controls.Add(Me.GlassButton23)
        Me.pnlBase.Controls.Add(Me.btnClear)
        Me.pnlBase.Controls.Add(Me.btn1)
        Me.pnlBase.Controls.Add(Me.btnSelectAll)
        Me.pnlBase.Controls.Add(Me.btn2)
        Me.pnlBase.Controls.Add(Me.GlassButton52)
        Me.pnlBase.Controls.Add(Me.btn3)
        Me.pnlBase.Controls.Add(Me.GlassButton51)
        Me.pnlBase.Controls.Add(Me.GlassButton3)
        Me.pnlBase.Controls.Add(Me.GlassButton50)
        Me.pnlBase.Controls.Add(Me.GlassButton4)
        Me.pnlBase.Controls.Add(Me.btnUp)
        Me.pnlBase.Controls.Add(Me.GlassButton5)
        Me.pnlBase.Controls.Add(Me.GlassButton48)
        Me.pnlBase.Controls.Add(Me.GlassButton6)
        Me.pnlBase.Controls.Add(Me.GlassButton47)
        Me.pnlBase.Controls.Add(Me.GlassButton7)
        Me.pnlBase.Controls.Add(Me.btnEnter)
        Me.pnlBase.Controls.Add(Me.GlassButton8)
        Me.pnlBase.Controls.Add(Me.btnSpace)
        Me.pnlBase.Controls.Add(Me.GlassButton9)
        Me.pnlBase.Controls.Add(Me.GlassButton44)
        Me.pnlBase.Controls.Add(Me.GlassButton10)
        Me.pnlBase.Controls.Add(Me.GlassButton43)
        Me.pnlBase.Controls.Add(Me.GlassButton11)
        Me.pnlBase.Controls.Add(Me.GlassButton42)
        Me.pnlBase.Controls.Add(Me.GlassButton12)
        Me.pnlBase.Controls.Add(Me.GlassButton41)
        Me.pnlBase.Controls.Add(Me.GlassButton13)
        Me.pnlBase.Controls.Add(Me.GlassButton40)
        Me.pnlBase.Controls.Add(Me.GlassButton14)
        Me.pnlBase.Controls.Add(Me.GlassButton39)
        Me.pnlBase.Controls.Add(Me.GlassButton15)
        Me.pnlBase.Controls.Add(Me.GlassButton38)
        Me.pnlBase.Controls.Add(Me.GlassButton16)
        Me.pnlBase.Controls.Add(Me.GlassButton37)
        Me.pnlBase.Controls.Add(Me.GlassButton17)
        Me.pnlBase.Controls.Add(Me.GlassButton36)
        Me.pnlBase.Controls.Add(Me.GlassButton18)
        Me.pnlBase.Controls.Add(Me.GlassButton35)
        Me.pnlBase.Controls.Add(Me.GlassButton19)
        Me.pnlBase.Controls.Add(Me.GlassButton34)
        Me.pnlBase.Controls.Add(Me.GlassButton20)
        Me.pnlBase.Controls.Add(Me.GlassButton33)
        Me.pnlBase.Controls.Add(Me.GlassButton21)
        Me.pnlBase.Controls.Add(Me.GlassButton32)
        Me.pnlBase.Controls.Add(Me.GlassButton22)
        Me.pnlBase.Controls.Add(Me.GlassButton31)
        Me.pnlBase.Controls.Add(Me.GlassButton30)
        Me.pnlBase.Controls.Add(Me.GlassButton24)
        Me.pnlBase.Controls.Add(Me.GlassButton29)
        Me.pnlBase.Controls.Add(Me.GlassButton25)
        Me.pnlBase.Controls.Add(Me.GlassButton28)
        Me.pnlBase.Controls.Add(Me.GlassButton26)
        Me.pnlBase.Controls.Add(Me.GlassButton27)
        Me.pnlBase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlBase.Location = New System.Drawing.Point(1, 1)
        Me.pnlBase.Name = "pnlBase"
        Me.pnlBase.Size = New System.Drawing.Size(931, 306)
        Me.pnlBase.TabIndex = 189
        '
        'btnE
        '
        Me.btnE.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.btnE.ForeColor = System.Drawing.Color.Black
        Me.btnE.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.btnE.Location = New System.Drawing.Point(141, 64)
        Me.btnE.Name = "btnE"
        Me.btnE.Size = New System.Drawing.Size(55, 55)
        Me.btnE.TabIndex = 190
        Me.btnE.Tag = ""
        Me.btnE.Text = "E"
        '
        'GlassButton23
        '
        Me.GlassButton23.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(205, Byte), Integer))
        Me.GlassButton23.ForeColor = System.Drawing.Color.Black
        Me.GlassButton23.InnerBorderColor = System.Drawing.Color.DarkSlateGray
        Me.GlassButton23.Location = New System.Drawing.Point(690, 64)
        Me.GlassButton23.Name = "GlassButton23"
        Me.GlassButton23.Size = New System.Drawing.Size(55, 55)
        Me.GlassButton23.TabIndex = 189
        Me.GlassButton23.Tag = "clear"
        Me.GlassButton23.Text = Global.Microsoft.VisualBasic.ChrW(92)
        '
        'Keyboard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(157, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.Controls.Add(Me.pnlBase)
        Me.Name = "Keyboard"
        Me.Padding = New System.Windows.Forms.Padding(1)
        Me.Size = New System.Drawing.Size(933, 308)
        Me.pnlBase.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btn1 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btn2 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btn3 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton3 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton4 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton5 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton6 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton7 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton8 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton9 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton10 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton11 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton12 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton13 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton14 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton15 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton16 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton17 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton18 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton19 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton20 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton21 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton22 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton24 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton25 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton26 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton27 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton28 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton29 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton30 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton31 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton32 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton33 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton34 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton35 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton36 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton37 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton38 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton39 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton40 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton41 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton42 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton43 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton44 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSpace As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnEnter As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton47 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton48 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnUp As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton50 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton51 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton52 As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnSelectAll As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents btnClear As FENRIZA.Court.CourtControls.Touch.GlassButton
    Friend WithEvents pnlBase As System.Windows.Forms.Panel
    Private WithEvents btnE As FENRIZA.Court.CourtControls.Touch.GlassButton
    Private WithEvents GlassButton23 As FENRIZA.Court.CourtControls.Touch.GlassButton
End Class
