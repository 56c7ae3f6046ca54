<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPlayerGame
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlayerGame))
        Me.lvPlayerScoreCard = New System.Windows.Forms.ListView()
        Me.lblPlort = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblPlayerID = New System.Windows.Forms.Label()
        Me.lblBumps = New System.Windows.Forms.Label()
        Me.lblWoods = New System.Windows.Forms.Label()
        Me.lblLones = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cboPlayers = New System.Windows.Forms.ComboBox()
        Me.lblTotal = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lvPlayerScoreCard
        '
        Me.lvPlayerScoreCard.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lvPlayerScoreCard.GridLines = True
        Me.lvPlayerScoreCard.Location = New System.Drawing.Point(0, 46)
        Me.lvPlayerScoreCard.MultiSelect = False
        Me.lvPlayerScoreCard.Name = "lvPlayerScoreCard"
        Me.lvPlayerScoreCard.Size = New System.Drawing.Size(1203, 665)
        Me.lvPlayerScoreCard.TabIndex = 12
        Me.lvPlayerScoreCard.UseCompatibleStateImageBehavior = False
        Me.lvPlayerScoreCard.View = System.Windows.Forms.View.Details
        '
        'lblPlort
        '
        Me.lblPlort.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlort.Location = New System.Drawing.Point(4, 7)
        Me.lblPlort.Name = "lblPlort"
        Me.lblPlort.Size = New System.Drawing.Size(79, 33)
        Me.lblPlort.TabIndex = 0
        Me.lblPlort.Text = "Player:"
        Me.lblPlort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1094, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 33)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "ID:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(586, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 33)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Bump:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(749, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 33)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Wood:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPlayerID
        '
        Me.lblPlayerID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPlayerID.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPlayerID.Location = New System.Drawing.Point(1139, 7)
        Me.lblPlayerID.Name = "lblPlayerID"
        Me.lblPlayerID.Size = New System.Drawing.Size(49, 33)
        Me.lblPlayerID.TabIndex = 11
        Me.lblPlayerID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblBumps
        '
        Me.lblBumps.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblBumps.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBumps.Location = New System.Drawing.Point(664, 7)
        Me.lblBumps.Name = "lblBumps"
        Me.lblBumps.Size = New System.Drawing.Size(77, 33)
        Me.lblBumps.TabIndex = 5
        Me.lblBumps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWoods
        '
        Me.lblWoods.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWoods.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWoods.Location = New System.Drawing.Point(824, 7)
        Me.lblWoods.Name = "lblWoods"
        Me.lblWoods.Size = New System.Drawing.Size(77, 33)
        Me.lblWoods.TabIndex = 7
        Me.lblWoods.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLones
        '
        Me.lblLones.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblLones.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLones.Location = New System.Drawing.Point(977, 7)
        Me.lblLones.Name = "lblLones"
        Me.lblLones.Size = New System.Drawing.Size(77, 33)
        Me.lblLones.TabIndex = 9
        Me.lblLones.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(909, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 33)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Lone:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cboPlayers
        '
        Me.cboPlayers.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPlayers.FormattingEnabled = True
        Me.cboPlayers.Location = New System.Drawing.Point(86, 7)
        Me.cboPlayers.Name = "cboPlayers"
        Me.cboPlayers.Size = New System.Drawing.Size(306, 33)
        Me.cboPlayers.Sorted = True
        Me.cboPlayers.TabIndex = 1
        '
        'lblTotal
        '
        Me.lblTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTotal.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTotal.Location = New System.Drawing.Point(466, 7)
        Me.lblTotal.Name = "lblTotal"
        Me.lblTotal.Size = New System.Drawing.Size(77, 33)
        Me.lblTotal.TabIndex = 3
        Me.lblTotal.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Georgia", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(398, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 33)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Total:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'frmPlayerGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1204, 712)
        Me.Controls.Add(Me.lblTotal)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboPlayers)
        Me.Controls.Add(Me.lblLones)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblWoods)
        Me.Controls.Add(Me.lblBumps)
        Me.Controls.Add(Me.lblPlayerID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblPlort)
        Me.Controls.Add(Me.lvPlayerScoreCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPlayerGame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Score Card"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lvPlayerScoreCard As System.Windows.Forms.ListView
    Friend WithEvents lblPlort As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblPlayerID As System.Windows.Forms.Label
    Friend WithEvents lblBumps As System.Windows.Forms.Label
    Friend WithEvents lblWoods As System.Windows.Forms.Label
    Friend WithEvents lblLones As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboPlayers As System.Windows.Forms.ComboBox
    Friend WithEvents lblTotal As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
