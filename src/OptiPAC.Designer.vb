<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptiPAC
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptiPAC))
        Me.P1track = New System.Windows.Forms.CheckBox
        Me.P2Track = New System.Windows.Forms.CheckBox
        Me.P1spinX = New System.Windows.Forms.CheckBox
        Me.P1SpinY = New System.Windows.Forms.CheckBox
        Me.P2SpinX = New System.Windows.Forms.CheckBox
        Me.P2SpinY = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Sendbutton = New System.Windows.Forms.Button
        Me.StatusInd = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'P1track
        '
        Me.P1track.AutoSize = True
        Me.P1track.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1track.Location = New System.Drawing.Point(68, 65)
        Me.P1track.Name = "P1track"
        Me.P1track.Size = New System.Drawing.Size(115, 20)
        Me.P1track.TabIndex = 0
        Me.P1track.Text = "P1 Trackball"
        Me.P1track.UseVisualStyleBackColor = True
        '
        'P2Track
        '
        Me.P2Track.AutoSize = True
        Me.P2Track.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2Track.Location = New System.Drawing.Point(68, 89)
        Me.P2Track.Name = "P2Track"
        Me.P2Track.Size = New System.Drawing.Size(115, 20)
        Me.P2Track.TabIndex = 1
        Me.P2Track.Text = "P2 Trackball"
        Me.P2Track.UseVisualStyleBackColor = True
        '
        'P1spinX
        '
        Me.P1spinX.AutoSize = True
        Me.P1spinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1spinX.Location = New System.Drawing.Point(68, 113)
        Me.P1spinX.Name = "P1spinX"
        Me.P1spinX.Size = New System.Drawing.Size(115, 20)
        Me.P1spinX.TabIndex = 2
        Me.P1spinX.Text = "P1 Spinner X"
        Me.P1spinX.UseVisualStyleBackColor = True
        '
        'P1SpinY
        '
        Me.P1SpinY.AutoSize = True
        Me.P1SpinY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P1SpinY.Location = New System.Drawing.Point(68, 137)
        Me.P1SpinY.Name = "P1SpinY"
        Me.P1SpinY.Size = New System.Drawing.Size(116, 20)
        Me.P1SpinY.TabIndex = 3
        Me.P1SpinY.Text = "P1 Spinner Y"
        Me.P1SpinY.UseVisualStyleBackColor = True
        '
        'P2SpinX
        '
        Me.P2SpinX.AutoSize = True
        Me.P2SpinX.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2SpinX.Location = New System.Drawing.Point(68, 161)
        Me.P2SpinX.Name = "P2SpinX"
        Me.P2SpinX.Size = New System.Drawing.Size(115, 20)
        Me.P2SpinX.TabIndex = 4
        Me.P2SpinX.Text = "P2 Spinner X"
        Me.P2SpinX.UseVisualStyleBackColor = True
        '
        'P2SpinY
        '
        Me.P2SpinY.AutoSize = True
        Me.P2SpinY.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.P2SpinY.Location = New System.Drawing.Point(68, 185)
        Me.P2SpinY.Name = "P2SpinY"
        Me.P2SpinY.Size = New System.Drawing.Size(116, 20)
        Me.P2SpinY.TabIndex = 5
        Me.P2SpinY.Text = "P2 Spinner Y"
        Me.P2SpinY.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AllowDrop = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(29, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 53)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Check to set control to Active High (Pull-Down on interface)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Sendbutton
        '
        Me.Sendbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Sendbutton.Location = New System.Drawing.Point(32, 227)
        Me.Sendbutton.Name = "Sendbutton"
        Me.Sendbutton.Size = New System.Drawing.Size(75, 23)
        Me.Sendbutton.TabIndex = 7
        Me.Sendbutton.Text = "SEND"
        Me.Sendbutton.UseVisualStyleBackColor = True
        '
        'StatusInd
        '
        Me.StatusInd.Location = New System.Drawing.Point(118, 229)
        Me.StatusInd.Name = "StatusInd"
        Me.StatusInd.Size = New System.Drawing.Size(100, 20)
        Me.StatusInd.TabIndex = 8
        '
        'OptiPAC
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(247, 262)
        Me.Controls.Add(Me.StatusInd)
        Me.Controls.Add(Me.Sendbutton)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.P2SpinY)
        Me.Controls.Add(Me.P2SpinX)
        Me.Controls.Add(Me.P1SpinY)
        Me.Controls.Add(Me.P1spinX)
        Me.Controls.Add(Me.P2Track)
        Me.Controls.Add(Me.P1track)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "OptiPAC"
        Me.Text = "OptiPAC"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents P1track As System.Windows.Forms.CheckBox
    Friend WithEvents P2Track As System.Windows.Forms.CheckBox
    Friend WithEvents P1spinX As System.Windows.Forms.CheckBox
    Friend WithEvents P1SpinY As System.Windows.Forms.CheckBox
    Friend WithEvents P2SpinX As System.Windows.Forms.CheckBox
    Friend WithEvents P2SpinY As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Sendbutton As System.Windows.Forms.Button
    Friend WithEvents StatusInd As System.Windows.Forms.TextBox

End Class
