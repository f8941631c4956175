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
    'Può essere modificata tramite Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnRead = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.grpOVT = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.numOVT = New System.Windows.Forms.NumericUpDown()
        Me.btnOVT = New System.Windows.Forms.Button()
        Me.numV3T = New System.Windows.Forms.NumericUpDown()
        Me.numV1T = New System.Windows.Forms.NumericUpDown()
        Me.numV2T = New System.Windows.Forms.NumericUpDown()
        Me.btnV1T = New System.Windows.Forms.Button()
        Me.grpParam = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtV3T = New System.Windows.Forms.TextBox()
        Me.txtV2T = New System.Windows.Forms.TextBox()
        Me.txtV1T = New System.Windows.Forms.TextBox()
        Me.txtOVT = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSWV = New System.Windows.Forms.TextBox()
        Me.grpRead = New System.Windows.Forms.GroupBox()
        Me.grpWrite = New System.Windows.Forms.GroupBox()
        Me.ListBox3 = New System.Windows.Forms.ListBox()
        Me.grpCustom = New System.Windows.Forms.GroupBox()
        Me.btnFileLoad = New System.Windows.Forms.Button()
        Me.txtFileLoad = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCustom = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.grpVset = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnAdmin = New System.Windows.Forms.Button()
        Me.btnSerial = New System.Windows.Forms.Button()
        Me.grpWriteRozzo = New System.Windows.Forms.GroupBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.grpOVT.SuspendLayout()
        CType(Me.numOVT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numV3T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numV1T, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numV2T, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpParam.SuspendLayout()
        Me.grpRead.SuspendLayout()
        Me.grpWrite.SuspendLayout()
        Me.grpCustom.SuspendLayout()
        Me.grpVset.SuspendLayout()
        Me.grpWriteRozzo.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnRead
        '
        Me.btnRead.Location = New System.Drawing.Point(413, 35)
        Me.btnRead.Name = "btnRead"
        Me.btnRead.Size = New System.Drawing.Size(136, 37)
        Me.btnRead.TabIndex = 0
        Me.btnRead.Text = "Read Parameters"
        Me.btnRead.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(29, 27)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(229, 20)
        Me.TextBox1.TabIndex = 1
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 14
        Me.ListBox1.Location = New System.Drawing.Point(29, 30)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(229, 144)
        Me.ListBox1.TabIndex = 3
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(98, 60)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 35)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Write"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(29, 35)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.ComboBox1.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(26, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Serial port"
        '
        'grpOVT
        '
        Me.grpOVT.Controls.Add(Me.Label11)
        Me.grpOVT.Controls.Add(Me.numOVT)
        Me.grpOVT.Controls.Add(Me.btnOVT)
        Me.grpOVT.Location = New System.Drawing.Point(29, 397)
        Me.grpOVT.Name = "grpOVT"
        Me.grpOVT.Size = New System.Drawing.Size(324, 108)
        Me.grpOVT.TabIndex = 11
        Me.grpOVT.TabStop = False
        Me.grpOVT.Text = "Overspeed set"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 37)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 29
        Me.Label11.Text = "OVT speed (m/s)"
        '
        'numOVT
        '
        Me.numOVT.DecimalPlaces = 3
        Me.numOVT.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numOVT.Location = New System.Drawing.Point(30, 53)
        Me.numOVT.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numOVT.Name = "numOVT"
        Me.numOVT.Size = New System.Drawing.Size(77, 20)
        Me.numOVT.TabIndex = 1
        '
        'btnOVT
        '
        Me.btnOVT.Location = New System.Drawing.Point(208, 48)
        Me.btnOVT.Name = "btnOVT"
        Me.btnOVT.Size = New System.Drawing.Size(76, 26)
        Me.btnOVT.TabIndex = 3
        Me.btnOVT.Text = "Set"
        Me.btnOVT.UseVisualStyleBackColor = True
        '
        'numV3T
        '
        Me.numV3T.DecimalPlaces = 3
        Me.numV3T.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numV3T.Location = New System.Drawing.Point(30, 193)
        Me.numV3T.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numV3T.Name = "numV3T"
        Me.numV3T.Size = New System.Drawing.Size(77, 20)
        Me.numV3T.TabIndex = 4
        '
        'numV1T
        '
        Me.numV1T.DecimalPlaces = 3
        Me.numV1T.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numV1T.Location = New System.Drawing.Point(30, 53)
        Me.numV1T.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numV1T.Name = "numV1T"
        Me.numV1T.Size = New System.Drawing.Size(77, 20)
        Me.numV1T.TabIndex = 2
        '
        'numV2T
        '
        Me.numV2T.DecimalPlaces = 3
        Me.numV2T.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.numV2T.Location = New System.Drawing.Point(30, 123)
        Me.numV2T.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.numV2T.Name = "numV2T"
        Me.numV2T.Size = New System.Drawing.Size(77, 20)
        Me.numV2T.TabIndex = 3
        '
        'btnV1T
        '
        Me.btnV1T.Location = New System.Drawing.Point(208, 117)
        Me.btnV1T.Name = "btnV1T"
        Me.btnV1T.Size = New System.Drawing.Size(76, 26)
        Me.btnV1T.TabIndex = 5
        Me.btnV1T.Text = "Set"
        Me.btnV1T.UseVisualStyleBackColor = True
        '
        'grpParam
        '
        Me.grpParam.Controls.Add(Me.Label12)
        Me.grpParam.Controls.Add(Me.Label6)
        Me.grpParam.Controls.Add(Me.Label5)
        Me.grpParam.Controls.Add(Me.Label4)
        Me.grpParam.Controls.Add(Me.txtV3T)
        Me.grpParam.Controls.Add(Me.txtV2T)
        Me.grpParam.Controls.Add(Me.txtV1T)
        Me.grpParam.Controls.Add(Me.txtOVT)
        Me.grpParam.Location = New System.Drawing.Point(380, 117)
        Me.grpParam.Name = "grpParam"
        Me.grpParam.Size = New System.Drawing.Size(266, 360)
        Me.grpParam.TabIndex = 14
        Me.grpParam.TabStop = False
        Me.grpParam.Text = "Current Parameters"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(52, 157)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "V3 speed (m/s)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(52, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 13)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "V2 speed (m/s)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(52, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "V1 speed (m/s)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(36, 95)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(212, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Read parameters before setting new values"
        '
        'txtV3T
        '
        Me.txtV3T.Location = New System.Drawing.Point(52, 173)
        Me.txtV3T.Name = "txtV3T"
        Me.txtV3T.Size = New System.Drawing.Size(100, 20)
        Me.txtV3T.TabIndex = 3
        '
        'txtV2T
        '
        Me.txtV2T.Location = New System.Drawing.Point(52, 113)
        Me.txtV2T.Name = "txtV2T"
        Me.txtV2T.Size = New System.Drawing.Size(100, 20)
        Me.txtV2T.TabIndex = 2
        '
        'txtV1T
        '
        Me.txtV1T.Location = New System.Drawing.Point(52, 53)
        Me.txtV1T.Name = "txtV1T"
        Me.txtV1T.Size = New System.Drawing.Size(100, 20)
        Me.txtV1T.TabIndex = 1
        '
        'txtOVT
        '
        Me.txtOVT.Location = New System.Drawing.Point(52, 233)
        Me.txtOVT.Name = "txtOVT"
        Me.txtOVT.Size = New System.Drawing.Size(100, 20)
        Me.txtOVT.TabIndex = 0
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(52, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(86, 13)
        Me.Label7.TabIndex = 28
        Me.Label7.Text = "Firmware version"
        '
        'txtSWV
        '
        Me.txtSWV.Location = New System.Drawing.Point(52, 45)
        Me.txtSWV.Name = "txtSWV"
        Me.txtSWV.Size = New System.Drawing.Size(100, 20)
        Me.txtSWV.TabIndex = 4
        '
        'grpRead
        '
        Me.grpRead.Controls.Add(Me.ListBox1)
        Me.grpRead.Location = New System.Drawing.Point(687, 108)
        Me.grpRead.Name = "grpRead"
        Me.grpRead.Size = New System.Drawing.Size(297, 202)
        Me.grpRead.TabIndex = 17
        Me.grpRead.TabStop = False
        Me.grpRead.Text = "Serial Read Data"
        Me.grpRead.Visible = False
        '
        'grpWrite
        '
        Me.grpWrite.Controls.Add(Me.ListBox3)
        Me.grpWrite.Location = New System.Drawing.Point(687, 316)
        Me.grpWrite.Name = "grpWrite"
        Me.grpWrite.Size = New System.Drawing.Size(297, 111)
        Me.grpWrite.TabIndex = 18
        Me.grpWrite.TabStop = False
        Me.grpWrite.Text = "Serial Written Data"
        Me.grpWrite.Visible = False
        '
        'ListBox3
        '
        Me.ListBox3.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox3.FormattingEnabled = True
        Me.ListBox3.ItemHeight = 14
        Me.ListBox3.Location = New System.Drawing.Point(30, 26)
        Me.ListBox3.Name = "ListBox3"
        Me.ListBox3.Size = New System.Drawing.Size(229, 60)
        Me.ListBox3.TabIndex = 26
        '
        'grpCustom
        '
        Me.grpCustom.Controls.Add(Me.btnFileLoad)
        Me.grpCustom.Controls.Add(Me.txtFileLoad)
        Me.grpCustom.Controls.Add(Me.btnSave)
        Me.grpCustom.Controls.Add(Me.btnCustom)
        Me.grpCustom.Location = New System.Drawing.Point(941, 560)
        Me.grpCustom.Name = "grpCustom"
        Me.grpCustom.Size = New System.Drawing.Size(297, 174)
        Me.grpCustom.TabIndex = 19
        Me.grpCustom.TabStop = False
        Me.grpCustom.Text = "Global Configuration"
        Me.grpCustom.Visible = False
        '
        'btnFileLoad
        '
        Me.btnFileLoad.Location = New System.Drawing.Point(29, 27)
        Me.btnFileLoad.Name = "btnFileLoad"
        Me.btnFileLoad.Size = New System.Drawing.Size(82, 37)
        Me.btnFileLoad.TabIndex = 3
        Me.btnFileLoad.Text = "Select File"
        Me.btnFileLoad.UseVisualStyleBackColor = True
        '
        'txtFileLoad
        '
        Me.txtFileLoad.Font = New System.Drawing.Font("SansSerif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFileLoad.Location = New System.Drawing.Point(12, 78)
        Me.txtFileLoad.Name = "txtFileLoad"
        Me.txtFileLoad.Size = New System.Drawing.Size(279, 20)
        Me.txtFileLoad.TabIndex = 2
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(110, 127)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(82, 37)
        Me.btnSave.TabIndex = 1
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCustom
        '
        Me.btnCustom.Location = New System.Drawing.Point(176, 27)
        Me.btnCustom.Name = "btnCustom"
        Me.btnCustom.Size = New System.Drawing.Size(82, 37)
        Me.btnCustom.TabIndex = 0
        Me.btnCustom.Text = "Download"
        Me.btnCustom.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(784, 617)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(121, 48)
        Me.btnExit.TabIndex = 20
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'grpVset
        '
        Me.grpVset.Controls.Add(Me.Label10)
        Me.grpVset.Controls.Add(Me.Label9)
        Me.grpVset.Controls.Add(Me.numV3T)
        Me.grpVset.Controls.Add(Me.numV2T)
        Me.grpVset.Controls.Add(Me.Label8)
        Me.grpVset.Controls.Add(Me.numV1T)
        Me.grpVset.Controls.Add(Me.btnV1T)
        Me.grpVset.Location = New System.Drawing.Point(29, 121)
        Me.grpVset.Name = "grpVset"
        Me.grpVset.Size = New System.Drawing.Size(324, 252)
        Me.grpVset.TabIndex = 21
        Me.grpVset.TabStop = False
        Me.grpVset.Text = "V1 V2 V3 speed set"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(30, 177)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(79, 13)
        Me.Label10.TabIndex = 28
        Me.Label10.Text = "V3 speed (m/s)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(30, 107)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(79, 13)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "V2 speed (m/s)"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(30, 37)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 13)
        Me.Label8.TabIndex = 26
        Me.Label8.Text = "V1 speed (m/s)"
        '
        'txtPassword
        '
        Me.txtPassword.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPassword.Location = New System.Drawing.Point(816, 36)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(129, 20)
        Me.txtPassword.TabIndex = 22
        Me.txtPassword.UseSystemPasswordChar = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(852, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "Password"
        '
        'btnAdmin
        '
        Me.btnAdmin.Location = New System.Drawing.Point(687, 26)
        Me.btnAdmin.Name = "btnAdmin"
        Me.btnAdmin.Size = New System.Drawing.Size(81, 37)
        Me.btnAdmin.TabIndex = 24
        Me.btnAdmin.Text = "Administrator Mode"
        Me.btnAdmin.UseVisualStyleBackColor = True
        '
        'btnSerial
        '
        Me.btnSerial.Location = New System.Drawing.Point(191, 19)
        Me.btnSerial.Name = "btnSerial"
        Me.btnSerial.Size = New System.Drawing.Size(82, 37)
        Me.btnSerial.TabIndex = 26
        Me.btnSerial.Text = "   Scan   Serial port"
        Me.btnSerial.UseVisualStyleBackColor = True
        '
        'grpWriteRozzo
        '
        Me.grpWriteRozzo.Controls.Add(Me.TextBox1)
        Me.grpWriteRozzo.Controls.Add(Me.Button2)
        Me.grpWriteRozzo.Location = New System.Drawing.Point(687, 433)
        Me.grpWriteRozzo.Name = "grpWriteRozzo"
        Me.grpWriteRozzo.Size = New System.Drawing.Size(297, 106)
        Me.grpWriteRozzo.TabIndex = 29
        Me.grpWriteRozzo.TabStop = False
        Me.grpWriteRozzo.Text = "Serial String Write"
        Me.grpWriteRozzo.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtSWV)
        Me.GroupBox1.Location = New System.Drawing.Point(380, 389)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(266, 88)
        Me.GroupBox1.TabIndex = 30
        Me.GroupBox1.TabStop = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(52, 217)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(88, 13)
        Me.Label12.TabIndex = 31
        Me.Label12.Text = "OVT speed (m/s)"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1016, 682)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpWriteRozzo)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSerial)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnAdmin)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.grpVset)
        Me.Controls.Add(Me.grpCustom)
        Me.Controls.Add(Me.grpWrite)
        Me.Controls.Add(Me.grpRead)
        Me.Controls.Add(Me.grpParam)
        Me.Controls.Add(Me.grpOVT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.btnRead)
        Me.Name = "Form1"
        Me.Text = "Configuration program for NV57H"
        Me.grpOVT.ResumeLayout(False)
        Me.grpOVT.PerformLayout()
        CType(Me.numOVT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numV3T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numV1T, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numV2T, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpParam.ResumeLayout(False)
        Me.grpParam.PerformLayout()
        Me.grpRead.ResumeLayout(False)
        Me.grpWrite.ResumeLayout(False)
        Me.grpCustom.ResumeLayout(False)
        Me.grpCustom.PerformLayout()
        Me.grpVset.ResumeLayout(False)
        Me.grpVset.PerformLayout()
        Me.grpWriteRozzo.ResumeLayout(False)
        Me.grpWriteRozzo.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnRead As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpOVT As System.Windows.Forms.GroupBox
    Friend WithEvents grpParam As System.Windows.Forms.GroupBox
    Friend WithEvents grpRead As System.Windows.Forms.GroupBox
    Friend WithEvents grpWrite As System.Windows.Forms.GroupBox
    Friend WithEvents grpCustom As System.Windows.Forms.GroupBox
    Friend WithEvents btnCustom As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents grpVset As System.Windows.Forms.GroupBox
    Friend WithEvents numV3T As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnFileLoad As System.Windows.Forms.Button
    Friend WithEvents txtFileLoad As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnAdmin As System.Windows.Forms.Button
    Friend WithEvents ListBox3 As System.Windows.Forms.ListBox
    Friend WithEvents btnSerial As System.Windows.Forms.Button
    Friend WithEvents numV1T As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOVT As System.Windows.Forms.Button
    Friend WithEvents btnV1T As System.Windows.Forms.Button
    Friend WithEvents numV2T As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpWriteRozzo As System.Windows.Forms.GroupBox
    Friend WithEvents txtSWV As System.Windows.Forms.TextBox
    Friend WithEvents txtV3T As System.Windows.Forms.TextBox
    Friend WithEvents txtV2T As System.Windows.Forms.TextBox
    Friend WithEvents txtV1T As System.Windows.Forms.TextBox
    Friend WithEvents txtOVT As System.Windows.Forms.TextBox
    Friend WithEvents numOVT As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label

End Class
