<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MenyF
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
        Me.Huvud = New System.Windows.Forms.Button()
        Me.OLFB = New System.Windows.Forms.Button()
        Me.REDB = New System.Windows.Forms.Button()
        Me.AvslutaK = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.VOLFUP = New System.Windows.Forms.Button()
        Me.DradariaREDnetUP = New System.Windows.Forms.Button()
        Me.RECEPTB = New System.Windows.Forms.Button()
        Me.DradariaRECEPTB = New System.Windows.Forms.Button()
        Me.Lonuppdb = New System.Windows.Forms.Button()
        Me.LonB = New System.Windows.Forms.Button()
        Me.UppdatCB = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.VmedlemsregB = New System.Windows.Forms.Button()
        Me.MEDLEMSB = New System.Windows.Forms.Button()
        Me.VersionL = New System.Windows.Forms.Label()
        Me.LocationL = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Huvud
        '
        Me.Huvud.BackColor = System.Drawing.Color.LemonChiffon
        Me.Huvud.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Huvud.ForeColor = System.Drawing.Color.Maroon
        Me.Huvud.Location = New System.Drawing.Point(93, 12)
        Me.Huvud.Name = "Huvud"
        Me.Huvud.Size = New System.Drawing.Size(353, 50)
        Me.Huvud.TabIndex = 12
        Me.Huvud.Text = "DradariaDotNet - Startmeny"
        Me.Huvud.UseVisualStyleBackColor = False
        '
        'OLFB
        '
        Me.OLFB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OLFB.ForeColor = System.Drawing.Color.Maroon
        Me.OLFB.Location = New System.Drawing.Point(168, 68)
        Me.OLFB.Name = "OLFB"
        Me.OLFB.Size = New System.Drawing.Size(202, 38)
        Me.OLFB.TabIndex = 22
        Me.OLFB.Text = "DradariaOLFnet"
        Me.OLFB.UseVisualStyleBackColor = True
        '
        'REDB
        '
        Me.REDB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.REDB.ForeColor = System.Drawing.Color.Maroon
        Me.REDB.Location = New System.Drawing.Point(168, 115)
        Me.REDB.Name = "REDB"
        Me.REDB.Size = New System.Drawing.Size(202, 38)
        Me.REDB.TabIndex = 21
        Me.REDB.Text = "DradariaREDnet"
        Me.REDB.UseVisualStyleBackColor = True
        '
        'AvslutaK
        '
        Me.AvslutaK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AvslutaK.ForeColor = System.Drawing.Color.Maroon
        Me.AvslutaK.Location = New System.Drawing.Point(315, 494)
        Me.AvslutaK.Name = "AvslutaK"
        Me.AvslutaK.Size = New System.Drawing.Size(98, 25)
        Me.AvslutaK.TabIndex = 20
        Me.AvslutaK.Text = "Avsluta"
        Me.AvslutaK.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Maroon
        Me.Button1.Location = New System.Drawing.Point(211, 349)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(98, 25)
        Me.Button1.TabIndex = 23
        Me.Button1.Text = "Avsluta"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'VOLFUP
        '
        Me.VOLFUP.Location = New System.Drawing.Point(432, 68)
        Me.VOLFUP.Name = "VOLFUP"
        Me.VOLFUP.Size = New System.Drawing.Size(73, 22)
        Me.VOLFUP.TabIndex = 24
        Me.VOLFUP.Text = "Uppdatera"
        Me.VOLFUP.UseVisualStyleBackColor = True
        Me.VOLFUP.Visible = False
        '
        'DradariaREDnetUP
        '
        Me.DradariaREDnetUP.Location = New System.Drawing.Point(432, 115)
        Me.DradariaREDnetUP.Name = "DradariaREDnetUP"
        Me.DradariaREDnetUP.Size = New System.Drawing.Size(73, 22)
        Me.DradariaREDnetUP.TabIndex = 25
        Me.DradariaREDnetUP.Text = "Uppdatera"
        Me.DradariaREDnetUP.UseVisualStyleBackColor = True
        Me.DradariaREDnetUP.Visible = False
        '
        'RECEPTB
        '
        Me.RECEPTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RECEPTB.ForeColor = System.Drawing.Color.Maroon
        Me.RECEPTB.Location = New System.Drawing.Point(168, 203)
        Me.RECEPTB.Name = "RECEPTB"
        Me.RECEPTB.Size = New System.Drawing.Size(202, 38)
        Me.RECEPTB.TabIndex = 26
        Me.RECEPTB.Text = "DradariaRECEPTnet"
        Me.RECEPTB.UseVisualStyleBackColor = True
        '
        'DradariaRECEPTB
        '
        Me.DradariaRECEPTB.Location = New System.Drawing.Point(432, 203)
        Me.DradariaRECEPTB.Name = "DradariaRECEPTB"
        Me.DradariaRECEPTB.Size = New System.Drawing.Size(73, 22)
        Me.DradariaRECEPTB.TabIndex = 27
        Me.DradariaRECEPTB.Text = "Uppdatera"
        Me.DradariaRECEPTB.UseVisualStyleBackColor = True
        Me.DradariaRECEPTB.Visible = False
        '
        'Lonuppdb
        '
        Me.Lonuppdb.Location = New System.Drawing.Point(432, 159)
        Me.Lonuppdb.Name = "Lonuppdb"
        Me.Lonuppdb.Size = New System.Drawing.Size(73, 22)
        Me.Lonuppdb.TabIndex = 29
        Me.Lonuppdb.Text = "Uppdatera"
        Me.Lonuppdb.UseVisualStyleBackColor = True
        Me.Lonuppdb.Visible = False
        '
        'LonB
        '
        Me.LonB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LonB.ForeColor = System.Drawing.Color.Maroon
        Me.LonB.Location = New System.Drawing.Point(168, 159)
        Me.LonB.Name = "LonB"
        Me.LonB.Size = New System.Drawing.Size(202, 38)
        Me.LonB.TabIndex = 28
        Me.LonB.Text = "DradariaLONnet"
        Me.LonB.UseVisualStyleBackColor = True
        '
        'UppdatCB
        '
        Me.UppdatCB.AutoSize = True
        Me.UppdatCB.Location = New System.Drawing.Point(409, 377)
        Me.UppdatCB.Name = "UppdatCB"
        Me.UppdatCB.Size = New System.Drawing.Size(84, 17)
        Me.UppdatCB.TabIndex = 30
        Me.UppdatCB.Text = "Uppdatering"
        Me.UppdatCB.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label1.Location = New System.Drawing.Point(397, 312)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 62)
        Me.Label1.TabIndex = 31
        Me.Label1.Text = "OBS: Respektiva programen måste vara stängda för att kunna uppdateras!!"
        Me.Label1.Visible = False
        '
        'VmedlemsregB
        '
        Me.VmedlemsregB.Location = New System.Drawing.Point(432, 250)
        Me.VmedlemsregB.Name = "VmedlemsregB"
        Me.VmedlemsregB.Size = New System.Drawing.Size(73, 22)
        Me.VmedlemsregB.TabIndex = 33
        Me.VmedlemsregB.Text = "Uppdatera"
        Me.VmedlemsregB.UseVisualStyleBackColor = True
        Me.VmedlemsregB.Visible = False
        '
        'MEDLEMSB
        '
        Me.MEDLEMSB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MEDLEMSB.ForeColor = System.Drawing.Color.Maroon
        Me.MEDLEMSB.Location = New System.Drawing.Point(168, 250)
        Me.MEDLEMSB.Name = "MEDLEMSB"
        Me.MEDLEMSB.Size = New System.Drawing.Size(202, 38)
        Me.MEDLEMSB.TabIndex = 32
        Me.MEDLEMSB.Text = "DradariaMEDLEMSREGnet"
        Me.MEDLEMSB.UseVisualStyleBackColor = True
        '
        'VersionL
        '
        Me.VersionL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.VersionL.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.VersionL.Location = New System.Drawing.Point(107, 392)
        Me.VersionL.Name = "VersionL"
        Me.VersionL.Size = New System.Drawing.Size(284, 16)
        Me.VersionL.TabIndex = 35
        Me.VersionL.Text = "Version VisualStudio 2013: 2014-03-18"
        Me.VersionL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LocationL
        '
        Me.LocationL.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LocationL.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.LocationL.Location = New System.Drawing.Point(-1, 408)
        Me.LocationL.Name = "LocationL"
        Me.LocationL.Size = New System.Drawing.Size(532, 16)
        Me.LocationL.TabIndex = 36
        Me.LocationL.Text = "Location"
        Me.LocationL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MenyF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(530, 424)
        Me.Controls.Add(Me.LocationL)
        Me.Controls.Add(Me.VersionL)
        Me.Controls.Add(Me.VmedlemsregB)
        Me.Controls.Add(Me.MEDLEMSB)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.UppdatCB)
        Me.Controls.Add(Me.Lonuppdb)
        Me.Controls.Add(Me.LonB)
        Me.Controls.Add(Me.DradariaRECEPTB)
        Me.Controls.Add(Me.RECEPTB)
        Me.Controls.Add(Me.DradariaREDnetUP)
        Me.Controls.Add(Me.VOLFUP)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OLFB)
        Me.Controls.Add(Me.REDB)
        Me.Controls.Add(Me.AvslutaK)
        Me.Controls.Add(Me.Huvud)
        Me.Name = "MenyF"
        Me.Text = "DradariaNetMeny"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Huvud As System.Windows.Forms.Button
    Friend WithEvents OLFB As System.Windows.Forms.Button
    Friend WithEvents REDB As System.Windows.Forms.Button
    Friend WithEvents AvslutaK As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents VOLFUP As System.Windows.Forms.Button
    Friend WithEvents DradariaREDnetUP As System.Windows.Forms.Button
    Friend WithEvents RECEPTB As System.Windows.Forms.Button
    Friend WithEvents DradariaRECEPTB As System.Windows.Forms.Button
    Friend WithEvents Lonuppdb As System.Windows.Forms.Button
    Friend WithEvents LonB As System.Windows.Forms.Button
    Friend WithEvents UppdatCB As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents VmedlemsregB As System.Windows.Forms.Button
    Friend WithEvents MEDLEMSB As System.Windows.Forms.Button
    Friend WithEvents VersionL As System.Windows.Forms.Label
    Friend WithEvents LocationL As System.Windows.Forms.Label

End Class
