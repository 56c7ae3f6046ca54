<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DlgTips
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DlgTips))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btnNextTip = New System.Windows.Forms.Button()
        Me.btnPrevTip = New System.Windows.Forms.Button()
        Me.btnCloseTip = New System.Windows.Forms.Button()
        Me.lblTips = New System.Windows.Forms.Label()
        Me.pbLightbulb = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkShowTips = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.pbLightbulb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.15152!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 44.84848!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 77.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.btnNextTip, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnPrevTip, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnCloseTip, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(264, 292)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(225, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'btnNextTip
        '
        Me.btnNextTip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNextTip.Location = New System.Drawing.Point(84, 3)
        Me.btnNextTip.Name = "btnNextTip"
        Me.btnNextTip.Size = New System.Drawing.Size(60, 23)
        Me.btnNextTip.TabIndex = 4
        Me.btnNextTip.Text = "Next Tip"
        '
        'btnPrevTip
        '
        Me.btnPrevTip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnPrevTip.Location = New System.Drawing.Point(3, 3)
        Me.btnPrevTip.Name = "btnPrevTip"
        Me.btnPrevTip.Size = New System.Drawing.Size(75, 23)
        Me.btnPrevTip.TabIndex = 3
        Me.btnPrevTip.Text = "Previous Tip"
        '
        'btnCloseTip
        '
        Me.btnCloseTip.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCloseTip.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCloseTip.Location = New System.Drawing.Point(152, 3)
        Me.btnCloseTip.Name = "btnCloseTip"
        Me.btnCloseTip.Size = New System.Drawing.Size(67, 23)
        Me.btnCloseTip.TabIndex = 1
        Me.btnCloseTip.Text = "Close"
        '
        'lblTips
        '
        Me.lblTips.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lblTips.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblTips.Font = New System.Drawing.Font("Georgia", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTips.Location = New System.Drawing.Point(12, 56)
        Me.lblTips.Name = "lblTips"
        Me.lblTips.Size = New System.Drawing.Size(477, 200)
        Me.lblTips.TabIndex = 1
        Me.lblTips.Text = "Label1"
        '
        'pbLightbulb
        '
        Me.pbLightbulb.Image = CType(resources.GetObject("pbLightbulb.Image"), System.Drawing.Image)
        Me.pbLightbulb.Location = New System.Drawing.Point(12, 12)
        Me.pbLightbulb.Name = "pbLightbulb"
        Me.pbLightbulb.Size = New System.Drawing.Size(32, 33)
        Me.pbLightbulb.TabIndex = 2
        Me.pbLightbulb.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(54, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Did you know   ...  ?"
        '
        'chkShowTips
        '
        Me.chkShowTips.AutoSize = True
        Me.chkShowTips.Location = New System.Drawing.Point(12, 259)
        Me.chkShowTips.Name = "chkShowTips"
        Me.chkShowTips.Size = New System.Drawing.Size(128, 17)
        Me.chkShowTips.TabIndex = 4
        Me.chkShowTips.Text = "Show Tips on Startup"
        Me.chkShowTips.UseVisualStyleBackColor = True
        '
        'DlgTips
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCloseTip
        Me.ClientSize = New System.Drawing.Size(503, 333)
        Me.Controls.Add(Me.chkShowTips)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.pbLightbulb)
        Me.Controls.Add(Me.lblTips)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DlgTips"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tip of the Day"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.pbLightbulb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents btnNextTip As Button
    Friend WithEvents btnPrevTip As Button
    Friend WithEvents btnCloseTip As Button
    Friend WithEvents lblTips As Label
    Friend WithEvents pbLightbulb As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents chkShowTips As CheckBox
End Class
