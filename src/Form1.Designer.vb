Partial Class Form1
	Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents tvwPermissions As System.Windows.Forms.TreeView
    Friend WithEvents ilImages As System.Windows.Forms.ImageList
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form1))
        Me.tvwPermissions = New System.Windows.Forms.TreeView
        Me.ilImages = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'tvwPermissions
        '
        Me.tvwPermissions.CheckBoxes = True
        Me.tvwPermissions.ImageList = Me.ilImages
        Me.tvwPermissions.Location = New System.Drawing.Point(16, 16)
        Me.tvwPermissions.Name = "tvwPermissions"
        Me.tvwPermissions.Size = New System.Drawing.Size(488, 416)
        Me.tvwPermissions.TabIndex = 5
        '
        'ilImages
        '
        Me.ilImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ilImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilImages.ImageStream = CType(resources.GetObject("ilImages.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 454)
        Me.Controls.Add(Me.tvwPermissions)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)

    End Sub

End Class
