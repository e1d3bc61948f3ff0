<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Serial = New System.IO.Ports.SerialPort(Me.components)
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.txtAddH = New System.Windows.Forms.TextBox()
        Me.txtAddL = New System.Windows.Forms.TextBox()
        Me.txtChn = New System.Windows.Forms.TextBox()
        Me.txtKH = New System.Windows.Forms.TextBox()
        Me.txtKL = New System.Windows.Forms.TextBox()
        Me.txtMsgID = New System.Windows.Forms.TextBox()
        Me.txtPair = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cmbCom = New System.Windows.Forms.ComboBox()
        Me.txtBaud = New System.Windows.Forms.TextBox()
        Me.txtPwr = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnInfo = New System.Windows.Forms.Button()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Address"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Channel"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 136)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "DataRate"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 160)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Power Level"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(61, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Cypher Key"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(16, 208)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Message ID"
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(16, 288)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(56, 32)
        Me.btnSend.TabIndex = 7
        Me.btnSend.Text = "&Program"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(144, 288)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(56, 32)
        Me.Button2.TabIndex = 8
        Me.Button2.Text = "E&xit"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 232)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = "Pair device"
        '
        'Serial
        '
        Me.Serial.BaudRate = 115200
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial Narrow", 12.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(72, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 22)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Northwind Radio"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(80, 32)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(118, 13)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Node Configurator V1.0"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AccessibleName = "www.nodevendor.example"
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(88, 48)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(94, 13)
        Me.LinkLabel1.TabIndex = 12
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.nodevendor.example"
        '
        'txtAddH
        '
        Me.txtAddH.Location = New System.Drawing.Point(112, 88)
        Me.txtAddH.Name = "txtAddH"
        Me.txtAddH.Size = New System.Drawing.Size(32, 20)
        Me.txtAddH.TabIndex = 13
        '
        'txtAddL
        '
        Me.txtAddL.Location = New System.Drawing.Point(152, 88)
        Me.txtAddL.Name = "txtAddL"
        Me.txtAddL.Size = New System.Drawing.Size(32, 20)
        Me.txtAddL.TabIndex = 14
        '
        'txtChn
        '
        Me.txtChn.Location = New System.Drawing.Point(112, 112)
        Me.txtChn.Name = "txtChn"
        Me.txtChn.Size = New System.Drawing.Size(32, 20)
        Me.txtChn.TabIndex = 15
        '
        'txtKH
        '
        Me.txtKH.Location = New System.Drawing.Point(112, 184)
        Me.txtKH.Name = "txtKH"
        Me.txtKH.Size = New System.Drawing.Size(32, 20)
        Me.txtKH.TabIndex = 18
        '
        'txtKL
        '
        Me.txtKL.Location = New System.Drawing.Point(152, 184)
        Me.txtKL.Name = "txtKL"
        Me.txtKL.Size = New System.Drawing.Size(32, 20)
        Me.txtKL.TabIndex = 19
        '
        'txtMsgID
        '
        Me.txtMsgID.Location = New System.Drawing.Point(112, 208)
        Me.txtMsgID.Name = "txtMsgID"
        Me.txtMsgID.Size = New System.Drawing.Size(32, 20)
        Me.txtMsgID.TabIndex = 20
        '
        'txtPair
        '
        Me.txtPair.Location = New System.Drawing.Point(112, 232)
        Me.txtPair.Name = "txtPair"
        Me.txtPair.Size = New System.Drawing.Size(32, 20)
        Me.txtPair.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 256)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "COM"
        '
        'cmbCom
        '
        Me.cmbCom.FormattingEnabled = True
        Me.cmbCom.Location = New System.Drawing.Point(112, 256)
        Me.cmbCom.Name = "cmbCom"
        Me.cmbCom.Size = New System.Drawing.Size(64, 21)
        Me.cmbCom.TabIndex = 22
        '
        'txtBaud
        '
        Me.txtBaud.Location = New System.Drawing.Point(112, 136)
        Me.txtBaud.Name = "txtBaud"
        Me.txtBaud.Size = New System.Drawing.Size(72, 20)
        Me.txtBaud.TabIndex = 16
        '
        'txtPwr
        '
        Me.txtPwr.Location = New System.Drawing.Point(112, 160)
        Me.txtPwr.Name = "txtPwr"
        Me.txtPwr.Size = New System.Drawing.Size(32, 20)
        Me.txtPwr.TabIndex = 17
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.garrilor_logo_041
        Me.PictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'btnInfo
        '
        Me.btnInfo.Location = New System.Drawing.Point(80, 288)
        Me.btnInfo.Name = "btnInfo"
        Me.btnInfo.Size = New System.Drawing.Size(56, 32)
        Me.btnInfo.TabIndex = 23
        Me.btnInfo.Text = "Dev Info"
        Me.btnInfo.UseVisualStyleBackColor = True
        '
        'Timer2
        '
        Me.Timer2.Interval = 200
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(218, 331)
        Me.Controls.Add(Me.btnInfo)
        Me.Controls.Add(Me.txtPwr)
        Me.Controls.Add(Me.txtBaud)
        Me.Controls.Add(Me.cmbCom)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtPair)
        Me.Controls.Add(Me.txtMsgID)
        Me.Controls.Add(Me.txtKL)
        Me.Controls.Add(Me.txtKH)
        Me.Controls.Add(Me.txtChn)
        Me.Controls.Add(Me.txtAddL)
        Me.Controls.Add(Me.txtAddH)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "GARRILOR Node Configurator"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents txtAddH As System.Windows.Forms.TextBox
    Friend WithEvents txtAddL As System.Windows.Forms.TextBox
    Friend WithEvents txtChn As System.Windows.Forms.TextBox
    Friend WithEvents txtKH As System.Windows.Forms.TextBox
    Friend WithEvents txtKL As System.Windows.Forms.TextBox
    Friend WithEvents txtMsgID As System.Windows.Forms.TextBox
    Friend WithEvents txtPair As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbCom As System.Windows.Forms.ComboBox
    Friend WithEvents txtBaud As System.Windows.Forms.TextBox
    Friend WithEvents txtPwr As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnInfo As System.Windows.Forms.Button
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents Serial As System.IO.Ports.SerialPort

End Class
