<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ErrorManage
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.BTSendError = New System.Windows.Forms.Button
        Me.BTDontSend = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.LBErrDescription = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.BTSendError, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BTDontSend, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(200, 294)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(217, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'BTSendError
        '
        Me.BTSendError.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTSendError.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTSendError.Location = New System.Drawing.Point(114, 3)
        Me.BTSendError.Name = "BTSendError"
        Me.BTSendError.Size = New System.Drawing.Size(97, 23)
        Me.BTSendError.TabIndex = 1
        Me.BTSendError.Text = "Send Error Now !"
        '
        'BTDontSend
        '
        Me.BTDontSend.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.BTDontSend.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.BTDontSend.Location = New System.Drawing.Point(12, 3)
        Me.BTDontSend.Name = "BTDontSend"
        Me.BTDontSend.Size = New System.Drawing.Size(83, 23)
        Me.BTDontSend.TabIndex = 0
        Me.BTDontSend.Text = "Don't Send"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(22, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(248, 15)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "An error occurred in Report Organizer"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 254)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(386, 13)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Please send us this error and we will able to work on fixing it as soon as possib" & _
            "le."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 267)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(342, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Once this problem solved, a new release will be available for download."
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(25, 161)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(377, 90)
        Me.TextBox1.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(22, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(380, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Please, if you can, give us some details on the context that produced that error:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LBErrDescription)
        Me.GroupBox1.Location = New System.Drawing.Point(25, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(379, 115)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Error information"
        '
        'LBErrDescription
        '
        Me.LBErrDescription.BackColor = System.Drawing.Color.White
        Me.LBErrDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LBErrDescription.Location = New System.Drawing.Point(19, 25)
        Me.LBErrDescription.Name = "LBErrDescription"
        Me.LBErrDescription.Size = New System.Drawing.Size(338, 75)
        Me.LBErrDescription.TabIndex = 3
        '
        'ErrorManage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.BTDontSend
        Me.ClientSize = New System.Drawing.Size(429, 335)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ErrorManage"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "An error occurred..."
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTDontSend As System.Windows.Forms.Button
    Friend WithEvents BTSendError As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LBErrDescription As System.Windows.Forms.Label
End Class
