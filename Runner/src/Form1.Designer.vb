<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Items.AddRange(New Object() {"\Data\FPEP\AxInterop.ShockwaveFlashObjects.dll", "\Data\FPEP\ef3.swf", "\Data\FPEP\FPEE.PHXD", "\Data\FPEP\FPEE2.PHXD", "\Data\FPEP\FPEP.PHXD", "\Data\FPEP\FPEP2.PHXD", "\Data\FPEP\Interop.ShockwaveFlashObjects.dll", "\Data\FPEP2\ef3s.swf", "\Data\FPEP2\FPEE.PHXD", "\Data\FPEP2\FPEE2.PHXD", "\Data\FPEP2\FPEP.PHXD", "\Data\FPEP2\FPEP2.PHXD", "\Data\FPEP3\ef3c.swf", "\Data\FPEP3\FPEE.PHXD", "\Data\FPEP3\FPEP.PHXD", "\Data\VFILE\SCH.PXD", "\Data\VFILE\SCH2.PXD", "\Data\VFILE\SCH3.PXD", "\Data\VFILE2\SCH.PXD", "\Data\VFILE2\SCH2.PXD", "\Data\VFILE2\SCH3.PXD", "\Data\VFILE3\SCH.PXD", "\Data\VFILE3\SCH2.PXD", "\Data\VFILE3\SCH3.PXD", "\Data\AxInterop.ShockwaveFlashObjects.dll", "\Data\CLZA2.exe", "\Data\ef3.swf", "\Data\FDTZ.exe", "\Data\FGE.exe", "\Data\Interop.ShockwaveFlashObjects.dll", "\Data\PGE.exe", "\Data\SCH.PXD", "\Data\SCH4.PXD", "\Data\SkinOverPlayStopSeekFullVol.swf", "\Data\SkinUnderPlayStopSeekFullVol.swf", "\Data\SSE.exe"})
        Me.ListBox1.Location = New System.Drawing.Point(-104, -93)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(208, 186)
        Me.ListBox1.TabIndex = 13
        Me.ListBox1.Visible = False
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1, 1)
        Me.Controls.Add(Me.ListBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(-50, -50)
        Me.Name = "Form1"
        Me.Opacity = 0
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox

End Class
