Partial Class frmExample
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
    Friend WithEvents Application1 As AxMatrox.ActiveMIL.AxMApplication
    Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
    Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay   'Image display
    Friend WithEvents Image3 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Image2 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Image1 As AxMatrox.ActiveMIL.AxMImage
    Friend WithEvents Registration As AxMatrox.ActiveMIL.Registration.AxMRegistration   'Registration object
    Friend WithEvents lblStep As System.Windows.Forms.Label
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
    Friend WithEvents lblComment As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExample))
        Me.Application1 = New AxMatrox.ActiveMIL.AxMApplication
        Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem
        Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
        Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
        Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
        Me.Image3 = New AxMatrox.ActiveMIL.AxMImage
        Me.Image2 = New AxMatrox.ActiveMIL.AxMImage
        Me.Image1 = New AxMatrox.ActiveMIL.AxMImage
        Me.Registration = New AxMatrox.ActiveMIL.Registration.AxMRegistration
        Me.lblStep = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.cmdNext = New System.Windows.Forms.Button
        CType(Me.Application1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Registration, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Application1
        '
        Me.Application1.Enabled = True
        Me.Application1.Location = New System.Drawing.Point(384, 80)
        Me.Application1.Name = "Application1"
        Me.Application1.OcxState = CType(resources.GetObject("Application1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Application1.Size = New System.Drawing.Size(32, 32)
        Me.Application1.TabIndex = 0
        Me.Application1.Visible = False
        '
        'OwnerSystem
        '
        Me.OwnerSystem.Enabled = True
        Me.OwnerSystem.Location = New System.Drawing.Point(384, 112)
        Me.OwnerSystem.Name = "OwnerSystem"
        Me.OwnerSystem.OcxState = CType(resources.GetObject("OwnerSystem.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OwnerSystem.Size = New System.Drawing.Size(32, 32)
        Me.OwnerSystem.TabIndex = 13
        Me.OwnerSystem.Visible = False
        '
        'ImageBuffer
        '
        Me.ImageBuffer.Enabled = True
        Me.ImageBuffer.Location = New System.Drawing.Point(384, 144)
        Me.ImageBuffer.Name = "ImageBuffer"
        Me.ImageBuffer.OcxState = CType(resources.GetObject("ImageBuffer.OcxState"), System.Windows.Forms.AxHost.State)
        Me.ImageBuffer.Size = New System.Drawing.Size(32, 32)
        Me.ImageBuffer.TabIndex = 2
        Me.ImageBuffer.Visible = False
        '
        'GraphicContext
        '
        Me.GraphicContext.Enabled = True
        Me.GraphicContext.Location = New System.Drawing.Point(384, 208)
        Me.GraphicContext.Name = "GraphicContext"
        Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
        Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
        Me.GraphicContext.TabIndex = 4
        Me.GraphicContext.Visible = False
        '
        'Display
        '
        Me.Display.Enabled = True
        Me.Display.Location = New System.Drawing.Point(8, 80)
        Me.Display.Name = "Display"
        Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Display.Size = New System.Drawing.Size(368, 368)
        Me.Display.TabIndex = 5
        '
        'Image3
        '
        Me.Image3.Enabled = True
        Me.Image3.Location = New System.Drawing.Point(416, 176)
        Me.Image3.Name = "Image3"
        Me.Image3.OcxState = CType(resources.GetObject("Image3.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Image3.Size = New System.Drawing.Size(32, 32)
        Me.Image3.TabIndex = 10
        Me.Image3.Visible = False
        '
        'Image2
        '
        Me.Image2.Enabled = True
        Me.Image2.Location = New System.Drawing.Point(384, 176)
        Me.Image2.Name = "Image2"
        Me.Image2.OcxState = CType(resources.GetObject("Image2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Image2.Size = New System.Drawing.Size(32, 32)
        Me.Image2.TabIndex = 9
        Me.Image2.Visible = False
        '
        'Image1
        '
        Me.Image1.Enabled = True
        Me.Image1.Location = New System.Drawing.Point(416, 144)
        Me.Image1.Name = "Image1"
        Me.Image1.OcxState = CType(resources.GetObject("Image1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.TabIndex = 11
        Me.Image1.Visible = False
        '
        'Registration
        '
        Me.Registration.Enabled = True
        Me.Registration.Location = New System.Drawing.Point(416, 208)
        Me.Registration.Name = "Registration"
        Me.Registration.OcxState = CType(resources.GetObject("Registration.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Registration.Size = New System.Drawing.Size(32, 32)
        Me.Registration.TabIndex = 14
        Me.Registration.Visible = False
        '
        'lblStep
        '
        Me.lblStep.Location = New System.Drawing.Point(8, 8)
        Me.lblStep.Name = "lblStep"
        Me.lblStep.Size = New System.Drawing.Size(100, 16)
        Me.lblStep.TabIndex = 6
        Me.lblStep.Text = "Step 1:"
        '
        'lblComment
        '
        Me.lblComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblComment.Location = New System.Drawing.Point(8, 24)
        Me.lblComment.Name = "lblComment"
        Me.lblComment.Size = New System.Drawing.Size(368, 48)
        Me.lblComment.TabIndex = 7
        '
        'cmdNext
        '
        Me.cmdNext.Location = New System.Drawing.Point(384, 24)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.TabIndex = 8
        Me.cmdNext.Text = "Next >>"
        '
        'frmExample
        '
        Me.AcceptButton = Me.cmdNext
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(472, 454)
        Me.Controls.Add(Me.cmdNext)
        Me.Controls.Add(Me.lblComment)
        Me.Controls.Add(Me.lblStep)
        Me.Controls.Add(Me.Registration)
        Me.Controls.Add(Me.Image1)
        Me.Controls.Add(Me.Image2)
        Me.Controls.Add(Me.Image3)
        Me.Controls.Add(Me.Display)
        Me.Controls.Add(Me.GraphicContext)
        Me.Controls.Add(Me.ImageBuffer)
        Me.Controls.Add(Me.OwnerSystem)
        Me.Controls.Add(Me.Application1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmExample"
        Me.Text = "MRegistration"
        CType(Me.Application1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Registration, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
