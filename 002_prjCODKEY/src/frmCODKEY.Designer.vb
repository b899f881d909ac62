<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCODKEY
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCODKEY))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDOWN = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblUP = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblPRESS = New System.Windows.Forms.Label()
        Me.lblCHAR = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(73, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "keyDOWN"
        '
        'lblDOWN
        '
        Me.lblDOWN.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDOWN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblDOWN.Location = New System.Drawing.Point(130, 18)
        Me.lblDOWN.Name = "lblDOWN"
        Me.lblDOWN.Size = New System.Drawing.Size(40, 20)
        Me.lblDOWN.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label2.Location = New System.Drawing.Point(30, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "keyUP"
        '
        'lblUP
        '
        Me.lblUP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblUP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblUP.Location = New System.Drawing.Point(130, 78)
        Me.lblUP.Name = "lblUP"
        Me.lblUP.Size = New System.Drawing.Size(40, 20)
        Me.lblUP.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label3.Location = New System.Drawing.Point(30, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "keyPRESS"
        '
        'lblPRESS
        '
        Me.lblPRESS.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblPRESS.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblPRESS.Location = New System.Drawing.Point(130, 138)
        Me.lblPRESS.Name = "lblPRESS"
        Me.lblPRESS.Size = New System.Drawing.Size(40, 20)
        Me.lblPRESS.TabIndex = 5
        '
        'lblCHAR
        '
        Me.lblCHAR.BackColor = System.Drawing.Color.White
        Me.lblCHAR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblCHAR.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblCHAR.Location = New System.Drawing.Point(200, 138)
        Me.lblCHAR.Name = "lblCHAR"
        Me.lblCHAR.Size = New System.Drawing.Size(40, 20)
        Me.lblCHAR.TabIndex = 6
        Me.lblCHAR.Text = " "
        '
        'frmCODKEY
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 172)
        Me.Controls.Add(Me.lblCHAR)
        Me.Controls.Add(Me.lblPRESS)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblUP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblDOWN)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmCODKEY"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "codkeyNT"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDOWN As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblUP As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblPRESS As System.Windows.Forms.Label
    Friend WithEvents lblCHAR As System.Windows.Forms.Label

End Class
