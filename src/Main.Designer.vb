<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.ButtonConnect = New System.Windows.Forms.Button
        Me.ButtonDisconnect = New System.Windows.Forms.Button
        Me.ButtonRequest = New System.Windows.Forms.Button
        Me.RichResponses = New System.Windows.Forms.RichTextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.V1 = New System.Windows.Forms.TextBox
        Me.Vr = New System.Windows.Forms.TextBox
        Me.Vref = New System.Windows.Forms.TextBox
        Me.V2 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Fset = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Atype = New System.Windows.Forms.TextBox
        Me.Resultg = New System.Windows.Forms.GroupBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Label10 = New System.Windows.Forms.Label
        Me.Resultg.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonConnect
        '
        Me.ButtonConnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonConnect.Location = New System.Drawing.Point(12, 12)
        Me.ButtonConnect.Name = "ButtonConnect"
        Me.ButtonConnect.Size = New System.Drawing.Size(129, 20)
        Me.ButtonConnect.TabIndex = 0
        Me.ButtonConnect.Text = "Connect to FSX"
        Me.ButtonConnect.UseVisualStyleBackColor = False
        '
        'ButtonDisconnect
        '
        Me.ButtonDisconnect.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonDisconnect.Location = New System.Drawing.Point(12, 85)
        Me.ButtonDisconnect.Name = "ButtonDisconnect"
        Me.ButtonDisconnect.Size = New System.Drawing.Size(129, 21)
        Me.ButtonDisconnect.TabIndex = 1
        Me.ButtonDisconnect.Text = "Disconnect from FSX"
        Me.ButtonDisconnect.UseVisualStyleBackColor = False
        '
        'ButtonRequest
        '
        Me.ButtonRequest.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ButtonRequest.Location = New System.Drawing.Point(12, 38)
        Me.ButtonRequest.Name = "ButtonRequest"
        Me.ButtonRequest.Size = New System.Drawing.Size(129, 41)
        Me.ButtonRequest.TabIndex = 2
        Me.ButtonRequest.Text = "Calculate"
        Me.ButtonRequest.UseVisualStyleBackColor = False
        '
        'RichResponses
        '
        Me.RichResponses.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.RichResponses.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RichResponses.Location = New System.Drawing.Point(190, 12)
        Me.RichResponses.Name = "RichResponses"
        Me.RichResponses.ReadOnly = True
        Me.RichResponses.Size = New System.Drawing.Size(258, 20)
        Me.RichResponses.TabIndex = 3
        Me.RichResponses.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(147, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Status"
        '
        'V1
        '
        Me.V1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.V1.Location = New System.Drawing.Point(49, 13)
        Me.V1.Name = "V1"
        Me.V1.ReadOnly = True
        Me.V1.Size = New System.Drawing.Size(31, 20)
        Me.V1.TabIndex = 5
        '
        'Vr
        '
        Me.Vr.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Vr.Location = New System.Drawing.Point(49, 39)
        Me.Vr.Name = "Vr"
        Me.Vr.ReadOnly = True
        Me.Vr.Size = New System.Drawing.Size(31, 20)
        Me.Vr.TabIndex = 6
        '
        'Vref
        '
        Me.Vref.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Vref.Location = New System.Drawing.Point(122, 39)
        Me.Vref.Name = "Vref"
        Me.Vref.ReadOnly = True
        Me.Vref.Size = New System.Drawing.Size(31, 20)
        Me.Vref.TabIndex = 9
        '
        'V2
        '
        Me.V2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.V2.Location = New System.Drawing.Point(123, 13)
        Me.V2.Name = "V2"
        Me.V2.ReadOnly = True
        Me.V2.Size = New System.Drawing.Size(30, 20)
        Me.V2.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 13)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "V1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "Vr"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "V2"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Vref"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(163, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(63, 13)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Flap Setting"
        '
        'Fset
        '
        Me.Fset.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Fset.Location = New System.Drawing.Point(232, 13)
        Me.Fset.Name = "Fset"
        Me.Fset.ReadOnly = True
        Me.Fset.Size = New System.Drawing.Size(52, 20)
        Me.Fset.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(163, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "Aircraft Type"
        '
        'Atype
        '
        Me.Atype.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Atype.Location = New System.Drawing.Point(232, 39)
        Me.Atype.Name = "Atype"
        Me.Atype.ReadOnly = True
        Me.Atype.Size = New System.Drawing.Size(52, 20)
        Me.Atype.TabIndex = 18
        '
        'Resultg
        '
        Me.Resultg.Controls.Add(Me.Atype)
        Me.Resultg.Controls.Add(Me.Label7)
        Me.Resultg.Controls.Add(Me.Label6)
        Me.Resultg.Controls.Add(Me.Fset)
        Me.Resultg.Controls.Add(Me.Label5)
        Me.Resultg.Controls.Add(Me.Label4)
        Me.Resultg.Controls.Add(Me.Label3)
        Me.Resultg.Controls.Add(Me.Label2)
        Me.Resultg.Controls.Add(Me.V2)
        Me.Resultg.Controls.Add(Me.Vref)
        Me.Resultg.Controls.Add(Me.Vr)
        Me.Resultg.Controls.Add(Me.V1)
        Me.Resultg.Location = New System.Drawing.Point(150, 38)
        Me.Resultg.Name = "Resultg"
        Me.Resultg.Size = New System.Drawing.Size(298, 68)
        Me.Resultg.TabIndex = 19
        Me.Resultg.TabStop = False
        Me.Resultg.Text = "Results"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(334, 193)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(96, 24)
        Me.LinkLabel2.TabIndex = 23
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "www.flightsim-forum.example"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(200, 193)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(128, 24)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "author@vspeed.example"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(12, 161)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(436, 24)
        Me.Label9.TabIndex = 21
        Me.Label9.Text = "Copyright (c) 2007 SimAuthor of Example Carrier in flightsim-forum.example"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(436, 26)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "PS: When bug encounters, contact me via mail. "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel3
        '
        Me.LinkLabel3.Location = New System.Drawing.Point(41, 193)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(153, 24)
        Me.LinkLabel3.TabIndex = 24
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "www.sim-carrier.example"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Red
        Me.Label10.Location = New System.Drawing.Point(12, 109)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(436, 26)
        Me.Label10.TabIndex = 25
        Me.Label10.Text = "Only Default B744, B738, CRJ700 and B350 are supported"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 228)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Resultg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RichResponses)
        Me.Controls.Add(Me.ButtonRequest)
        Me.Controls.Add(Me.ButtonDisconnect)
        Me.Controls.Add(Me.ButtonConnect)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " FSX V-Speed Calculator"
        Me.Resultg.ResumeLayout(False)
        Me.Resultg.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonConnect As System.Windows.Forms.Button
    Friend WithEvents ButtonDisconnect As System.Windows.Forms.Button
    Friend WithEvents ButtonRequest As System.Windows.Forms.Button
    Friend WithEvents RichResponses As System.Windows.Forms.RichTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents V1 As System.Windows.Forms.TextBox
    Friend WithEvents Vr As System.Windows.Forms.TextBox
    Friend WithEvents Vref As System.Windows.Forms.TextBox
    Friend WithEvents V2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Fset As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Atype As System.Windows.Forms.TextBox
    Friend WithEvents Resultg As System.Windows.Forms.GroupBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label10 As System.Windows.Forms.Label

End Class
