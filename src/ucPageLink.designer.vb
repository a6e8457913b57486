<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPageLink
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.btnFirst = New System.Windows.Forms.Label
        Me.btnPrev = New System.Windows.Forms.Label
        Me.btn1 = New System.Windows.Forms.Label
        Me.btn2 = New System.Windows.Forms.Label
        Me.btn3 = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Label
        Me.btnLast = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnFirst
        '
        Me.btnFirst.AutoSize = True
        Me.btnFirst.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnFirst.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnFirst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnFirst.ForeColor = System.Drawing.Color.RoyalBlue
        Me.btnFirst.Location = New System.Drawing.Point(44, 0)
        Me.btnFirst.Name = "btnFirst"
        Me.btnFirst.Size = New System.Drawing.Size(21, 13)
        Me.btnFirst.TabIndex = 15
        Me.btnFirst.Text = "<<"
        '
        'btnPrev
        '
        Me.btnPrev.AutoSize = True
        Me.btnPrev.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnPrev.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnPrev.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnPrev.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.btnPrev.Location = New System.Drawing.Point(65, 0)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(14, 13)
        Me.btnPrev.TabIndex = 14
        Me.btnPrev.Text = "<"
        '
        'btn1
        '
        Me.btn1.AutoSize = True
        Me.btn1.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btn1.ForeColor = System.Drawing.Color.IndianRed
        Me.btn1.Location = New System.Drawing.Point(79, 0)
        Me.btn1.Name = "btn1"
        Me.btn1.Size = New System.Drawing.Size(14, 13)
        Me.btn1.TabIndex = 13
        Me.btn1.Text = "1"
        '
        'btn2
        '
        Me.btn2.AutoSize = True
        Me.btn2.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btn2.ForeColor = System.Drawing.Color.Black
        Me.btn2.Location = New System.Drawing.Point(93, 0)
        Me.btn2.Name = "btn2"
        Me.btn2.Size = New System.Drawing.Size(14, 13)
        Me.btn2.TabIndex = 12
        Me.btn2.Text = "2"
        '
        'btn3
        '
        Me.btn3.AutoSize = True
        Me.btn3.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn3.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btn3.ForeColor = System.Drawing.Color.Black
        Me.btn3.Location = New System.Drawing.Point(107, 0)
        Me.btn3.Name = "btn3"
        Me.btn3.Size = New System.Drawing.Size(14, 13)
        Me.btn3.TabIndex = 11
        Me.btn3.Text = "3"
        '
        'btnNext
        '
        Me.btnNext.AutoSize = True
        Me.btnNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnNext.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnNext.ForeColor = System.Drawing.Color.CornflowerBlue
        Me.btnNext.Location = New System.Drawing.Point(121, 0)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(14, 13)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = ">"
        '
        'btnLast
        '
        Me.btnLast.AutoSize = True
        Me.btnLast.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnLast.Dock = System.Windows.Forms.DockStyle.Right
        Me.btnLast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.btnLast.ForeColor = System.Drawing.Color.RoyalBlue
        Me.btnLast.Location = New System.Drawing.Point(135, 0)
        Me.btnLast.Name = "btnLast"
        Me.btnLast.Size = New System.Drawing.Size(21, 13)
        Me.btnLast.TabIndex = 9
        Me.btnLast.Text = ">>"
        '
        'ucPageLink
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.btnFirst)
        Me.Controls.Add(Me.btnPrev)
        Me.Controls.Add(Me.btn1)
        Me.Controls.Add(Me.btn2)
        Me.Controls.Add(Me.btn3)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnLast)
        Me.Name = "ucPageLink"
        Me.Size = New System.Drawing.Size(156, 22)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnFirst As System.Windows.Forms.Label
    Private WithEvents btnPrev As System.Windows.Forms.Label
    Private WithEvents btn1 As System.Windows.Forms.Label
    Private WithEvents btn2 As System.Windows.Forms.Label
    Private WithEvents btn3 As System.Windows.Forms.Label
    Private WithEvents btnNext As System.Windows.Forms.Label
    Private WithEvents btnLast As System.Windows.Forms.Label

End Class
