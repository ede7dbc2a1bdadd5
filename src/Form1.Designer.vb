<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Button2 = New System.Windows.Forms.Button
        Me.chkSetDef = New System.Windows.Forms.CheckBox
        Me.chkFastCon = New System.Windows.Forms.CheckBox
        Me.chkWaitFin = New System.Windows.Forms.CheckBox
        Me.chkEnabled = New System.Windows.Forms.CheckBox
        Me.chkFailOver = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label3 = New System.Windows.Forms.Label
        Me.cbbPrintPref = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ccbConState1 = New System.Windows.Forms.ComboBox
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Location = New System.Drawing.Point(304, 304)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(150, 27)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Read CSV File"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.Location = New System.Drawing.Point(6, 8)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(448, 282)
        Me.ListView1.TabIndex = 2
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(304, 344)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(150, 27)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = "Create Building Block"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'chkSetDef
        '
        Me.chkSetDef.AutoSize = True
        Me.chkSetDef.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkSetDef.Location = New System.Drawing.Point(16, 83)
        Me.chkSetDef.Name = "chkSetDef"
        Me.chkSetDef.Size = New System.Drawing.Size(147, 17)
        Me.chkSetDef.TabIndex = 5
        Me.chkSetDef.Text = "Set as default printer"
        Me.chkSetDef.UseVisualStyleBackColor = True
        '
        'chkFastCon
        '
        Me.chkFastCon.AutoSize = True
        Me.chkFastCon.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkFastCon.Location = New System.Drawing.Point(16, 106)
        Me.chkFastCon.Name = "chkFastCon"
        Me.chkFastCon.Size = New System.Drawing.Size(100, 17)
        Me.chkFastCon.TabIndex = 6
        Me.chkFastCon.Text = "Fast Connect"
        Me.chkFastCon.UseVisualStyleBackColor = True
        '
        'chkWaitFin
        '
        Me.chkWaitFin.AutoSize = True
        Me.chkWaitFin.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkWaitFin.Location = New System.Drawing.Point(16, 129)
        Me.chkWaitFin.Name = "chkWaitFin"
        Me.chkWaitFin.Size = New System.Drawing.Size(256, 17)
        Me.chkWaitFin.TabIndex = 7
        Me.chkWaitFin.Text = "Wait for Task to Finish before continuing"
        Me.chkWaitFin.UseVisualStyleBackColor = True
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkEnabled.Location = New System.Drawing.Point(16, 60)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(71, 17)
        Me.chkEnabled.TabIndex = 8
        Me.chkEnabled.Text = "Enabled"
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'chkFailOver
        '
        Me.chkFailOver.AutoSize = True
        Me.chkFailOver.Font = New System.Drawing.Font("Verdana", 8.0!)
        Me.chkFailOver.Location = New System.Drawing.Point(16, 152)
        Me.chkFailOver.Name = "chkFailOver"
        Me.chkFailOver.Size = New System.Drawing.Size(71, 17)
        Me.chkFailOver.TabIndex = 9
        Me.chkFailOver.Text = "Failover"
        Me.chkFailOver.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.ListView1)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Location = New System.Drawing.Point(6, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(746, 392)
        Me.Panel1.TabIndex = 10
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(136, 344)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(150, 27)
        Me.Button4.TabIndex = 12
        Me.Button4.Text = "Delete Selected Items"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(136, 304)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(150, 27)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "Query AD for printers"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.cbbPrintPref)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ccbConState1)
        Me.Panel2.Controls.Add(Me.chkFailOver)
        Me.Panel2.Controls.Add(Me.chkWaitFin)
        Me.Panel2.Controls.Add(Me.chkFastCon)
        Me.Panel2.Controls.Add(Me.chkEnabled)
        Me.Panel2.Controls.Add(Me.chkSetDef)
        Me.Panel2.Location = New System.Drawing.Point(464, 8)
        Me.Panel2.MinimumSize = New System.Drawing.Size(272, 368)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(272, 368)
        Me.Panel2.TabIndex = 10
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 184)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 13)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Save Printing Preference:"
        '
        'cbbPrintPref
        '
        Me.cbbPrintPref.FormattingEnabled = True
        Me.cbbPrintPref.Items.AddRange(New Object() {"Default", "Never save", "Always save"})
        Me.cbbPrintPref.Location = New System.Drawing.Point(16, 200)
        Me.cbbPrintPref.Name = "cbbPrintPref"
        Me.cbbPrintPref.Size = New System.Drawing.Size(144, 21)
        Me.cbbPrintPref.TabIndex = 14
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 23)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Use settings:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!)
        Me.Label1.Location = New System.Drawing.Point(16, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(165, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Required Connection State:"
        '
        'ccbConState1
        '
        Me.ccbConState1.FormattingEnabled = True
        Me.ccbConState1.Items.AddRange(New Object() {"Both Online / Offline", "Online connection", "Offline connection"})
        Me.ccbConState1.Location = New System.Drawing.Point(16, 248)
        Me.ccbConState1.Name = "ccbConState1"
        Me.ccbConState1.Size = New System.Drawing.Size(144, 21)
        Me.ccbConState1.TabIndex = 11
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(758, 402)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Form1"
        Me.Text = "Printerlist to Building Block"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents chkSetDef As System.Windows.Forms.CheckBox
    Friend WithEvents chkFastCon As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaitFin As System.Windows.Forms.CheckBox
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents chkFailOver As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents ccbConState1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbbPrintPref As System.Windows.Forms.ComboBox

End Class
