' Builds the whole control tree of Form1 in one pass: it creates every control, suspends layout,
' sets positions, sizes, styles and nesting, then resumes layout. An outer panel fills the form
' and holds a title, two one-pixel separators, a hidden credentials panel, a read-only two-column
' grid, a text-and-accept-button group with a hidden progress panel, and a wide exit button. Every
' control name, caption and font family comes from DatabaseStrings.GetString with an integer key.
' Button images and one long label text come from the form's embedded resources.
Imports DocumentConversion

Partial Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this method. The control fields are Nothing
    ''' until it runs, so anything that touches them must run after it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeControls()
        ' The manager reads resources embedded for the Form1 type. It supplies the three button
        ' images and Label24's text, each by a key that is itself fetched from DatabaseStrings.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        ' There are three separate style objects: one for the grid's column headers and one for
        ' each column's cells. Sharing a single instance would let a change to one alignment alter
        ' the others.
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ' Every control is created before any property is set, so the Controls.Add calls below can
        ' refer to any control in any order.
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.fr_SeparacionH2 = New System.Windows.Forms.Panel()
        Me.frPidePassword = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtClave = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblNomUsuario = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fr_SeparacionH1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pgbCerrando = New System.Windows.Forms.ProgressBar()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.cmdAceptarEliminarDatosPrueba = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.cmd_Salir = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.gridCierres = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        ' Suspending layout on each container and the form stops every Location and Size
        ' assignment from starting its own layout pass. BeginInit on the grid defers its setup
        ' until EndInit, after its columns and styles exist.
        Me.Panel1.SuspendLayout()
        Me.frPidePassword.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.gridCierres, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        ' The order of Controls.Add sets the z-order, and the first control added is frontmost. So
        ' fr_SeparacionH2 and frPidePassword are drawn in front of the group boxes and the exit
        ' button whenever they overlap them.
        Me.Panel1.Controls.Add(Me.fr_SeparacionH2)
        Me.Panel1.Controls.Add(Me.frPidePassword)
        Me.Panel1.Controls.Add(Me.fr_SeparacionH1)
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.cmd_Salir)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        ' Docking to Fill makes the panel track the form's client area, which is also 1008x729.
        ' The Size below only matches that starting area.
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        ' Each Name and Text in this method is looked up the same way, by integer key. A
        ' duplicated key gives two controls the same string.
        Me.Panel1.Name = DatabaseStrings.GetString(15135)
        Me.Panel1.Size = New System.Drawing.Size(1008, 729)
        Me.Panel1.TabIndex = 2
        '
        'fr_SeparacionH2
        '
        Me.fr_SeparacionH2.BackColor = System.Drawing.Color.White
        ' The white panel is one pixel tall and acts as a horizontal rule. At 1015 wide it runs
        ' past the 1008-wide parent, so it reaches the right edge and is clipped there.
        Me.fr_SeparacionH2.Location = New System.Drawing.Point(3, 639)
        Me.fr_SeparacionH2.Name = DatabaseStrings.GetString(15148)
        Me.fr_SeparacionH2.Size = New System.Drawing.Size(1015, 1)
        Me.fr_SeparacionH2.TabIndex = 62
        '
        'frPidePassword
        '
        Me.frPidePassword.BackColor = System.Drawing.SystemColors.Control
        Me.frPidePassword.Controls.Add(Me.Button1)
        Me.frPidePassword.Controls.Add(Me.Panel2)
        Me.frPidePassword.Controls.Add(Me.Label4)
        Me.frPidePassword.Location = New System.Drawing.Point(944, 115)
        Me.frPidePassword.Name = DatabaseStrings.GetString(15179)
        Me.frPidePassword.Size = New System.Drawing.Size(1024, 768)
        Me.frPidePassword.TabIndex = 58
        ' The credentials panel starts hidden and stays out of view until Visible becomes True. At
        ' x 944, only 64 of its 1024 pixels fall inside the 1008-wide parent at this position.
        Me.frPidePassword.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ' GetObject fetches the picture by a key from DatabaseStrings, and CType requires the
        ' stored object to be an Image.
        Me.Button1.Image = CType(resources.GetObject(DatabaseStrings.GetString(15208)), System.Drawing.Image)
        ' ImageAlign TopCenter together with TextAlign BottomCenter stacks the picture above the
        ' caption inside the 74-pixel-tall button.
        Me.Button1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(232, 390)
        Me.Button1.Name = DatabaseStrings.GetString(15235)
        Me.Button1.Size = New System.Drawing.Size(554, 74)
        Me.Button1.TabIndex = 55
        ' This button and cmdAceptarEliminarDatosPrueba use the same key, so they always show the
        ' same caption.
        Me.Button1.Text = DatabaseStrings.GetString(15250)
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        ' UseVisualStyleBackColor must be False for the pale-yellow BackColor (255,255,128) to be
        ' painted instead of the theme color.
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.txtClave)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.lblNomUsuario)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Location = New System.Drawing.Point(232, 245)
        Me.Panel2.Name = DatabaseStrings.GetString(15265)
        Me.Panel2.Size = New System.Drawing.Size(554, 114)
        Me.Panel2.TabIndex = 11
        '
        'txtClave
        '
        Me.txtClave.BorderStyle = System.Windows.Forms.BorderStyle.None
        ' Key 15278 names the font family for every font in this method, so only the point size
        ' and style vary between controls.
        Me.txtClave.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!)
        Me.txtClave.Location = New System.Drawing.Point(279, 45)
        Me.txtClave.Name = DatabaseStrings.GetString(15293)
        ' PasswordChar only masks the display with asterisks. The Text property still holds what
        ' was actually typed.
        Me.txtClave.PasswordChar = "*"c
        Me.txtClave.Size = New System.Drawing.Size(238, 30)
        Me.txtClave.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(151, 45)
        Me.Label5.Name = DatabaseStrings.GetString(15310)
        Me.Label5.Size = New System.Drawing.Size(96, 29)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = DatabaseStrings.GetString(15323)
        '
        'lblNomUsuario
        '
        Me.lblNomUsuario.AutoSize = True
        Me.lblNomUsuario.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!, System.Drawing.FontStyle.Bold)
        ' WhiteSmoke text on the panel's default Control background gives low contrast for the
        ' user-name label.
        Me.lblNomUsuario.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.lblNomUsuario.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lblNomUsuario.Location = New System.Drawing.Point(282, 9)
        Me.lblNomUsuario.Name = DatabaseStrings.GetString(15336)
        ' With AutoSize on, the design width of 0 is replaced by the measured width of whatever
        ' text is later assigned. The 29-pixel height fits the 18-point font.
        Me.lblNomUsuario.Size = New System.Drawing.Size(0, 29)
        Me.lblNomUsuario.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label2.Location = New System.Drawing.Point(151, 9)
        Me.Label2.Name = DatabaseStrings.GetString(15363)
        Me.Label2.Size = New System.Drawing.Size(242, 29)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = DatabaseStrings.GetString(15376)
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(242, 149)
        Me.Label4.Name = DatabaseStrings.GetString(15411)
        ' Label4 is not AutoSize, so its text is centered within a fixed 534-pixel width. Text
        ' longer than that wraps and is cut off by the 29-pixel height.
        Me.Label4.Size = New System.Drawing.Size(534, 29)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = DatabaseStrings.GetString(15424)
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fr_SeparacionH1
        '
        Me.fr_SeparacionH1.BackColor = System.Drawing.Color.White
        ' This rule sits at y 75, just below the title Label25, which spans y 19 to 55.
        ' fr_SeparacionH2 at y 639 sits just above cmd_Salir at y 656.
        Me.fr_SeparacionH1.Location = New System.Drawing.Point(0, 75)
        Me.fr_SeparacionH1.Name = DatabaseStrings.GetString(15493)
        Me.fr_SeparacionH1.Size = New System.Drawing.Size(1015, 1)
        Me.fr_SeparacionH1.TabIndex = 61
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel5)
        Me.GroupBox2.Controls.Add(Me.Label24)
        Me.GroupBox2.Controls.Add(Me.cmdAceptarEliminarDatosPrueba)
        ' GroupBox2 spans x 383 to 928, and GroupBox1 spans x 80 to 364, leaving a 19-pixel gap.
        ' cmd_Salir runs from x 80 across 848 pixels to x 928, under both boxes.
        Me.GroupBox2.Location = New System.Drawing.Point(383, 114)
        Me.GroupBox2.Name = DatabaseStrings.GetString(15524)
        Me.GroupBox2.Size = New System.Drawing.Size(545, 471)
        Me.GroupBox2.TabIndex = 60
        ' Group boxes take no tab stop of their own, so focus moves straight to the controls
        ' inside them.
        Me.GroupBox2.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Controls.Add(Me.pgbCerrando)
        ' Panel5 was added to GroupBox2 before cmdAceptarEliminarDatosPrueba, so when it is shown
        ' it is drawn in front of the button. It covers y 394 to 468, while the button spans y 379
        ' to 453.
        Me.Panel5.Location = New System.Drawing.Point(80, 394)
        Me.Panel5.Name = DatabaseStrings.GetString(15543)
        Me.Panel5.Size = New System.Drawing.Size(533, 74)
        Me.Panel5.TabIndex = 55
        ' The panel holding the progress bar starts hidden and appears only when Visible is set
        ' True.
        Me.Panel5.Visible = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(18, 10)
        Me.Label3.Name = DatabaseStrings.GetString(15556)
        Me.Label3.Size = New System.Drawing.Size(488, 31)
        Me.Label3.TabIndex = 49
        Me.Label3.Text = DatabaseStrings.GetString(15569)
        '
        'pgbCerrando
        '
        Me.pgbCerrando.Location = New System.Drawing.Point(19, 49)
        Me.pgbCerrando.Name = DatabaseStrings.GetString(15614)
        Me.pgbCerrando.Size = New System.Drawing.Size(499, 11)
        Me.pgbCerrando.TabIndex = 48
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(12, 19)
        Me.Label24.Name = DatabaseStrings.GetString(15637)
        Me.Label24.Size = New System.Drawing.Size(509, 353)
        Me.Label24.TabIndex = 9
        ' This text is resolved in two steps. DatabaseStrings supplies the resource key, then the
        ' form's resource manager returns the string stored under it. The fixed 509x353 area lets
        ' the long text wrap.
        Me.Label24.Text = resources.GetString(DatabaseStrings.GetString(15652))
        '
        'cmdAceptarEliminarDatosPrueba
        '
        Me.cmdAceptarEliminarDatosPrueba.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
        Me.cmdAceptarEliminarDatosPrueba.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdAceptarEliminarDatosPrueba.Image = CType(resources.GetObject(DatabaseStrings.GetString(15677)), System.Drawing.Image)
        Me.cmdAceptarEliminarDatosPrueba.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptarEliminarDatosPrueba.ImeMode = System.Windows.Forms.ImeMode.NoControl
        ' The button sits at y 379 with a height of 74, so its bottom edge at y 453 stays inside
        ' the 471-pixel-tall GroupBox2.
        Me.cmdAceptarEliminarDatosPrueba.Location = New System.Drawing.Point(6, 379)
        Me.cmdAceptarEliminarDatosPrueba.Name = DatabaseStrings.GetString(15748)
        Me.cmdAceptarEliminarDatosPrueba.Size = New System.Drawing.Size(533, 74)
        Me.cmdAceptarEliminarDatosPrueba.TabIndex = 54
        Me.cmdAceptarEliminarDatosPrueba.Text = DatabaseStrings.GetString(15250)
        Me.cmdAceptarEliminarDatosPrueba.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptarEliminarDatosPrueba.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(243, 19)
        Me.Label25.Name = DatabaseStrings.GetString(15807)
        Me.Label25.Size = New System.Drawing.Size(474, 36)
        Me.Label25.TabIndex = 8
        ' Key 15822 is also used for the form's own Text, so the title bar and this heading always
        ' match.
        Me.Label25.Text = DatabaseStrings.GetString(15822)
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmd_Salir
        '
        Me.cmd_Salir.BackColor = System.Drawing.Color.White
        Me.cmd_Salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_Salir.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 9.75!)
        Me.cmd_Salir.Image = CType(resources.GetObject(DatabaseStrings.GetString(15849)), System.Drawing.Image)
        ' With ImageBeforeText, MiddleRight alignment places the image toward the right side of
        ' its part of the button, just before the caption.
        Me.cmd_Salir.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_Salir.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmd_Salir.Location = New System.Drawing.Point(80, 656)
        Me.cmd_Salir.Name = DatabaseStrings.GetString(15880)
        Me.cmd_Salir.Size = New System.Drawing.Size(848, 60)
        Me.cmd_Salir.TabIndex = 52
        Me.cmd_Salir.Text = DatabaseStrings.GetString(15899)
        Me.cmd_Salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_Salir.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.gridCierres)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(80, 114)
        Me.GroupBox1.Name = DatabaseStrings.GetString(15910)
        Me.GroupBox1.Size = New System.Drawing.Size(284, 471)
        Me.GroupBox1.TabIndex = 59
        Me.GroupBox1.TabStop = False
        '
        'gridCierres
        '
        Me.gridCierres.AllowUserToAddRows = False
        Me.gridCierres.AllowUserToDeleteRows = False
        Me.gridCierres.AllowUserToResizeColumns = False
        Me.gridCierres.AllowUserToResizeRows = False
        Me.gridCierres.BackgroundColor = System.Drawing.Color.White
        ' The header style centers captions on the Control background at 12 points. The highlight
        ' colors apply when a header is selected.
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        ' Wrapping is turned on, and the header height is set to AutoSize. A caption too wide for
        ' its column then wraps onto more lines and makes the header row taller instead of being
        ' cut off.
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.gridCierres.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.gridCierres.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ' The columns are added in this order, so DataGridViewTextBoxColumn1 gets index 0 and
        ' DataGridViewTextBoxColumn2 gets index 1.
        Me.gridCierres.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.gridCierres.Location = New System.Drawing.Point(15, 56)
        Me.gridCierres.Name = DatabaseStrings.GetString(15929)
        Me.gridCierres.ReadOnly = True
        Me.gridCierres.RowHeadersVisible = False
        Me.gridCierres.Size = New System.Drawing.Size(250, 399)
        Me.gridCierres.TabIndex = 56
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle2
        ' In Fill mode the width is split by FillWeight. With 180 against 110, the first column
        ' gets about 62% of the width and the second about 38%, or roughly 155 and 95 pixels of
        ' the 250-pixel grid before borders or a scrollbar.
        Me.DataGridViewTextBoxColumn1.FillWeight = 180.0!
        Me.DataGridViewTextBoxColumn1.HeaderText = DatabaseStrings.GetString(15952)
        Me.DataGridViewTextBoxColumn1.Name = DatabaseStrings.GetString(15963)
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        ' This cell style, like the first column's, aligns cell text TopCenter, so content stays
        ' at the top of rows made taller by wrapping.
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn2.FillWeight = 110.0!
        Me.DataGridViewTextBoxColumn2.HeaderText = DatabaseStrings.GetString(16016)
        Me.DataGridViewTextBoxColumn2.Name = DatabaseStrings.GetString(16025)
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(DatabaseStrings.GetString(15278), 18.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label1.Location = New System.Drawing.Point(10, 20)
        Me.Label1.Name = DatabaseStrings.GetString(16078)
        Me.Label1.Size = New System.Drawing.Size(255, 29)
        Me.Label1.TabIndex = 57
        ' Label1 is the heading above the grid. It is centered in a 255-pixel width that lines up
        ' with the grid's 250-pixel width, which starts at x 15.
        Me.Label1.Text = DatabaseStrings.GetString(16091)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.Panel1)
        Me.Name = DatabaseStrings.GetString(16124)
        ' CenterScreen centers the form on the screen when it is first shown, overriding any
        ' stored Location.
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = DatabaseStrings.GetString(15822)
        ' ResumeLayout(False) re-enables layout without forcing a pass. Panel2 alone gets
        ' PerformLayout because its AutoSize labels need measuring. The grid's EndInit runs before
        ' the form resumes so that the grid's deferred setup finishes before the form's own
        ' layout.
        Me.Panel1.ResumeLayout(False)
        Me.frPidePassword.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.gridCierres, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
