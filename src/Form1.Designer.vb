<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.grosspay = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.ppperyear = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.federalfilingstatus = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.federalallowances = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.marylandcounty = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.marylandallowances = New System.Windows.Forms.TextBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Label8 = New System.Windows.Forms.Label
        Me.federalwitholding = New System.Windows.Forms.Label
        Me.federalwithholding = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.localwithholding = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.statewithholding = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(166, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Maryland Withholding"
        '
        'grosspay
        '
        Me.grosspay.Location = New System.Drawing.Point(226, 81)
        Me.grosspay.Name = "grosspay"
        Me.grosspay.Size = New System.Drawing.Size(100, 20)
        Me.grosspay.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(85, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Salary per Pay Period"
        '
        'ppperyear
        '
        Me.ppperyear.Location = New System.Drawing.Point(226, 117)
        Me.ppperyear.Name = "ppperyear"
        Me.ppperyear.Size = New System.Drawing.Size(39, 20)
        Me.ppperyear.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(85, 124)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Pay Period per Year"
        '
        'federalfilingstatus
        '
        Me.federalfilingstatus.FormattingEnabled = True
        Me.federalfilingstatus.Location = New System.Drawing.Point(226, 158)
        Me.federalfilingstatus.Name = "federalfilingstatus"
        Me.federalfilingstatus.Size = New System.Drawing.Size(121, 21)
        Me.federalfilingstatus.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(85, 166)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(134, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Federal Withholding Status"
        '
        'federalallowances
        '
        Me.federalallowances.Location = New System.Drawing.Point(226, 198)
        Me.federalallowances.Name = "federalallowances"
        Me.federalallowances.Size = New System.Drawing.Size(39, 20)
        Me.federalallowances.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(85, 204)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Federal Allowances"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(85, 240)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(86, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Maryland County"
        '
        'marylandcounty
        '
        Me.marylandcounty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.marylandcounty.FormattingEnabled = True
        Me.marylandcounty.Location = New System.Drawing.Point(226, 232)
        Me.marylandcounty.Name = "marylandcounty"
        Me.marylandcounty.Size = New System.Drawing.Size(121, 21)
        Me.marylandcounty.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(85, 272)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Maryland Allowances"
        '
        'marylandallowances
        '
        Me.marylandallowances.Location = New System.Drawing.Point(226, 265)
        Me.marylandallowances.Name = "marylandallowances"
        Me.marylandallowances.Size = New System.Drawing.Size(39, 20)
        Me.marylandallowances.TabIndex = 12
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(226, 305)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 13
        Me.Button1.Text = "Calculate"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(88, 356)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(101, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Federal Withholding"
        '
        'federalwitholding
        '
        Me.federalwitholding.AutoSize = True
        Me.federalwitholding.Location = New System.Drawing.Point(226, 356)
        Me.federalwitholding.Name = "federalwitholding"
        Me.federalwitholding.Size = New System.Drawing.Size(0, 13)
        Me.federalwitholding.TabIndex = 15
        '
        'federalwithholding
        '
        Me.federalwithholding.Location = New System.Drawing.Point(226, 349)
        Me.federalwithholding.Name = "federalwithholding"
        Me.federalwithholding.ReadOnly = True
        Me.federalwithholding.Size = New System.Drawing.Size(100, 20)
        Me.federalwithholding.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(88, 423)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 13)
        Me.Label9.TabIndex = 17
        Me.Label9.Text = "County Withholding"
        '
        'localwithholding
        '
        Me.localwithholding.Location = New System.Drawing.Point(224, 416)
        Me.localwithholding.Name = "localwithholding"
        Me.localwithholding.ReadOnly = True
        Me.localwithholding.Size = New System.Drawing.Size(100, 20)
        Me.localwithholding.TabIndex = 18
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(88, 388)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 13)
        Me.Label10.TabIndex = 19
        Me.Label10.Text = "State Withholding"
        '
        'statewithholding
        '
        Me.statewithholding.Location = New System.Drawing.Point(224, 380)
        Me.statewithholding.Name = "statewithholding"
        Me.statewithholding.ReadOnly = True
        Me.statewithholding.Size = New System.Drawing.Size(100, 20)
        Me.statewithholding.TabIndex = 20
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(462, 445)
        Me.Controls.Add(Me.statewithholding)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.localwithholding)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.federalwithholding)
        Me.Controls.Add(Me.federalwitholding)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.marylandallowances)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.marylandcounty)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.federalallowances)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.federalfilingstatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ppperyear)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.grosspay)
        Me.Controls.Add(Me.Label1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grosspay As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ppperyear As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents federalfilingstatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents federalallowances As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents marylandcounty As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents marylandallowances As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents federalwitholding As System.Windows.Forms.Label
    Friend WithEvents federalwithholding As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents localwithholding As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents statewithholding As System.Windows.Forms.TextBox

End Class
