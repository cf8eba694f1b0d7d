<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Haupt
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Haupt))
        Me.Timer_ProgrammGeoeffnet = New System.Windows.Forms.Timer(Me.components)
        Me.WerteSchreiben = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_XValue = New System.Windows.Forms.Label()
        Me.lbl_ZValue = New System.Windows.Forms.Label()
        Me.lbl_TValue = New System.Windows.Forms.Label()
        Me.lbl_XDEV = New System.Windows.Forms.Label()
        Me.lbl_ZDEV = New System.Windows.Forms.Label()
        Me.lbl_TDEV = New System.Windows.Forms.Label()
        Me.lbl_DValue = New System.Windows.Forms.Label()
        Me.lbl_DDEV = New System.Windows.Forms.Label()
        Me.lbl_YValue = New System.Windows.Forms.Label()
        Me.lbl_YDEV = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer_ProgrammGeoeffnet
        '
        Me.Timer_ProgrammGeoeffnet.Interval = 3000
        '
        'WerteSchreiben
        '
        '
        'lbl_XValue
        '
        Me.lbl_XValue.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_XValue.ForeColor = System.Drawing.Color.Lime
        Me.lbl_XValue.Location = New System.Drawing.Point(548, 22)
        Me.lbl_XValue.Name = "lbl_XValue"
        Me.lbl_XValue.Size = New System.Drawing.Size(639, 132)
        Me.lbl_XValue.TabIndex = 29
        Me.lbl_XValue.Text = "0"
        '
        'lbl_ZValue
        '
        Me.lbl_ZValue.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_ZValue.ForeColor = System.Drawing.Color.Lime
        Me.lbl_ZValue.Location = New System.Drawing.Point(554, 302)
        Me.lbl_ZValue.Name = "lbl_ZValue"
        Me.lbl_ZValue.Size = New System.Drawing.Size(633, 128)
        Me.lbl_ZValue.TabIndex = 28
        Me.lbl_ZValue.Text = "0"
        '
        'lbl_TValue
        '
        Me.lbl_TValue.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_TValue.ForeColor = System.Drawing.Color.Lime
        Me.lbl_TValue.Location = New System.Drawing.Point(554, 451)
        Me.lbl_TValue.Name = "lbl_TValue"
        Me.lbl_TValue.Size = New System.Drawing.Size(633, 130)
        Me.lbl_TValue.TabIndex = 27
        Me.lbl_TValue.Text = "0"
        '
        'lbl_XDEV
        '
        Me.lbl_XDEV.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_XDEV.ForeColor = System.Drawing.Color.Lime
        Me.lbl_XDEV.Location = New System.Drawing.Point(20, 22)
        Me.lbl_XDEV.Name = "lbl_XDEV"
        Me.lbl_XDEV.Size = New System.Drawing.Size(511, 132)
        Me.lbl_XDEV.TabIndex = 26
        Me.lbl_XDEV.Text = "X ABW"
        '
        'lbl_ZDEV
        '
        Me.lbl_ZDEV.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_ZDEV.ForeColor = System.Drawing.Color.Lime
        Me.lbl_ZDEV.Location = New System.Drawing.Point(12, 302)
        Me.lbl_ZDEV.Name = "lbl_ZDEV"
        Me.lbl_ZDEV.Size = New System.Drawing.Size(511, 128)
        Me.lbl_ZDEV.TabIndex = 25
        Me.lbl_ZDEV.Text = "Z ABW"
        '
        'lbl_TDEV
        '
        Me.lbl_TDEV.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_TDEV.ForeColor = System.Drawing.Color.Lime
        Me.lbl_TDEV.Location = New System.Drawing.Point(12, 451)
        Me.lbl_TDEV.Name = "lbl_TDEV"
        Me.lbl_TDEV.Size = New System.Drawing.Size(536, 130)
        Me.lbl_TDEV.TabIndex = 24
        Me.lbl_TDEV.Text = "T ABW"
        '
        'lbl_DValue
        '
        Me.lbl_DValue.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_DValue.ForeColor = System.Drawing.Color.Lime
        Me.lbl_DValue.Location = New System.Drawing.Point(554, 592)
        Me.lbl_DValue.Name = "lbl_DValue"
        Me.lbl_DValue.Size = New System.Drawing.Size(633, 135)
        Me.lbl_DValue.TabIndex = 31
        Me.lbl_DValue.Text = "0"
        '
        'lbl_DDEV
        '
        Me.lbl_DDEV.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_DDEV.ForeColor = System.Drawing.Color.Lime
        Me.lbl_DDEV.Location = New System.Drawing.Point(12, 592)
        Me.lbl_DDEV.Name = "lbl_DDEV"
        Me.lbl_DDEV.Size = New System.Drawing.Size(519, 135)
        Me.lbl_DDEV.TabIndex = 30
        Me.lbl_DDEV.Text = "D ABW"
        '
        'lbl_YValue
        '
        Me.lbl_YValue.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_YValue.ForeColor = System.Drawing.Color.Lime
        Me.lbl_YValue.Location = New System.Drawing.Point(548, 154)
        Me.lbl_YValue.Name = "lbl_YValue"
        Me.lbl_YValue.Size = New System.Drawing.Size(639, 126)
        Me.lbl_YValue.TabIndex = 33
        Me.lbl_YValue.Text = "0"
        '
        'lbl_YDEV
        '
        Me.lbl_YDEV.Font = New System.Drawing.Font("Arial", 100.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_YDEV.ForeColor = System.Drawing.Color.Lime
        Me.lbl_YDEV.Location = New System.Drawing.Point(12, 154)
        Me.lbl_YDEV.Name = "lbl_YDEV"
        Me.lbl_YDEV.Size = New System.Drawing.Size(511, 126)
        Me.lbl_YDEV.TabIndex = 32
        Me.lbl_YDEV.Text = "Y ABW"
        '
        'frm_Haupt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.InfoText
        Me.ClientSize = New System.Drawing.Size(1199, 756)
        Me.Controls.Add(Me.lbl_YValue)
        Me.Controls.Add(Me.lbl_YDEV)
        Me.Controls.Add(Me.lbl_DValue)
        Me.Controls.Add(Me.lbl_DDEV)
        Me.Controls.Add(Me.lbl_XValue)
        Me.Controls.Add(Me.lbl_ZValue)
        Me.Controls.Add(Me.lbl_TValue)
        Me.Controls.Add(Me.lbl_XDEV)
        Me.Controls.Add(Me.lbl_ZDEV)
        Me.Controls.Add(Me.lbl_TDEV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(858, 603)
        Me.Name = "frm_Haupt"
        Me.Text = "Hauptanzeige"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer_ProgrammGeoeffnet As System.Windows.Forms.Timer
    Friend WithEvents WerteSchreiben As System.Windows.Forms.Timer
    Friend WithEvents lbl_XValue As System.Windows.Forms.Label
    Friend WithEvents lbl_ZValue As System.Windows.Forms.Label
    Friend WithEvents lbl_TValue As System.Windows.Forms.Label
    Friend WithEvents lbl_XDEV As System.Windows.Forms.Label
    Friend WithEvents lbl_ZDEV As System.Windows.Forms.Label
    Friend WithEvents lbl_TDEV As System.Windows.Forms.Label
    Friend WithEvents lbl_DValue As System.Windows.Forms.Label
    Friend WithEvents lbl_DDEV As System.Windows.Forms.Label
    Friend WithEvents lbl_YValue As System.Windows.Forms.Label
    Friend WithEvents lbl_YDEV As System.Windows.Forms.Label
End Class
