<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRptActivityDates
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dtpStartDte = New System.Windows.Forms.DateTimePicker()
        Me.dtpEndDte = New System.Windows.Forms.DateTimePicker()
        Me.btnGenRpt = New System.Windows.Forms.Button()
        Me.btnExitActvRpt = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(97, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(111, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Activity Report"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(104, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Date Range"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(32, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Start Date"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(178, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "End Date"
        '
        'dtpStartDte
        '
        Me.dtpStartDte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpStartDte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDte.Location = New System.Drawing.Point(13, 104)
        Me.dtpStartDte.Name = "dtpStartDte"
        Me.dtpStartDte.Size = New System.Drawing.Size(118, 26)
        Me.dtpStartDte.TabIndex = 4
        '
        'dtpEndDte
        '
        Me.dtpEndDte.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtpEndDte.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpEndDte.Location = New System.Drawing.Point(164, 104)
        Me.dtpEndDte.Name = "dtpEndDte"
        Me.dtpEndDte.Size = New System.Drawing.Size(118, 26)
        Me.dtpEndDte.TabIndex = 5
        '
        'btnGenRpt
        '
        Me.btnGenRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGenRpt.Location = New System.Drawing.Point(78, 168)
        Me.btnGenRpt.Name = "btnGenRpt"
        Me.btnGenRpt.Size = New System.Drawing.Size(122, 56)
        Me.btnGenRpt.TabIndex = 6
        Me.btnGenRpt.Text = "Generate Report"
        Me.btnGenRpt.UseVisualStyleBackColor = True
        '
        'btnExitActvRpt
        '
        Me.btnExitActvRpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExitActvRpt.Location = New System.Drawing.Point(78, 254)
        Me.btnExitActvRpt.Name = "btnExitActvRpt"
        Me.btnExitActvRpt.Size = New System.Drawing.Size(122, 56)
        Me.btnExitActvRpt.TabIndex = 7
        Me.btnExitActvRpt.Text = "Exit"
        Me.btnExitActvRpt.UseVisualStyleBackColor = True
        '
        'frmRptActivityDates
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.ClientSize = New System.Drawing.Size(304, 322)
        Me.Controls.Add(Me.btnExitActvRpt)
        Me.Controls.Add(Me.btnGenRpt)
        Me.Controls.Add(Me.dtpEndDte)
        Me.Controls.Add(Me.dtpStartDte)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmRptActivityDates"
        Me.Text = "frmRptActivityDates"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dtpStartDte As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtpEndDte As System.Windows.Forms.DateTimePicker
    Friend WithEvents btnGenRpt As System.Windows.Forms.Button
    Friend WithEvents btnExitActvRpt As System.Windows.Forms.Button
End Class
