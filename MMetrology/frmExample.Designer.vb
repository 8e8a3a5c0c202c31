Partial Class frmExample
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ImagingRuntime.Activation.Activate(Me)
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmExample))
		Me.Application1 = New AxMatrox.ActiveMIL.AxMApplication
		Me.ImageBuffer = New AxMatrox.ActiveMIL.AxMImage
		Me.GraphicContext = New AxMatrox.ActiveMIL.AxMGraphicContext
		Me.Display = New AxMatrox.ActiveMIL.AxMDisplay
		Me.lblStep = New System.Windows.Forms.Label
		Me.lblComment = New System.Windows.Forms.Label
		Me.cmdNext = New System.Windows.Forms.Button
		Me.OwnerSystem = New AxMatrox.ActiveMIL.AxMSystem
		Me.MetrologySimple = New AxMatrox.ActiveMIL.Metrology.AxMMetrology
		Me.listResults = New System.Windows.Forms.ListView
		Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
		Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
		Me.MetrologyComplete = New AxMatrox.ActiveMIL.Metrology.AxMMetrology
		Me.ModelFinder = New AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
		Me.Calibration = New AxMatrox.ActiveMIL.Calibration.AxMCalibration
		CType(Me.Application1, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Display, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MetrologySimple, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.MetrologyComplete, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ModelFinder, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.Calibration, System.ComponentModel.ISupportInitialize).BeginInit()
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
		Me.GraphicContext.Location = New System.Drawing.Point(384, 176)
		Me.GraphicContext.Name = "GraphicContext"
		Me.GraphicContext.OcxState = CType(resources.GetObject("GraphicContext.OcxState"), System.Windows.Forms.AxHost.State)
		Me.GraphicContext.Size = New System.Drawing.Size(32, 32)
		Me.GraphicContext.TabIndex = 4
		Me.GraphicContext.Visible = False
		'
		'Display
		'
		Me.Display.Enabled = True
		Me.Display.Location = New System.Drawing.Point(8, 176)
		Me.Display.Name = "Display"
		Me.Display.OcxState = CType(resources.GetObject("Display.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Display.Size = New System.Drawing.Size(368, 368)
		Me.Display.TabIndex = 5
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
		Me.lblComment.Size = New System.Drawing.Size(368, 56)
		Me.lblComment.TabIndex = 7
		'
		'cmdNext
		'
		Me.cmdNext.Location = New System.Drawing.Point(384, 24)
		Me.cmdNext.Name = "cmdNext"
		Me.cmdNext.TabIndex = 8
		Me.cmdNext.Text = "Next >>"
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
		'MetrologySimple
		'
		Me.MetrologySimple.Enabled = True
		Me.MetrologySimple.Location = New System.Drawing.Point(384, 208)
		Me.MetrologySimple.Name = "MetrologySimple"
		Me.MetrologySimple.OcxState = CType(resources.GetObject("MetrologySimple.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MetrologySimple.Size = New System.Drawing.Size(32, 32)
		Me.MetrologySimple.TabIndex = 14
		Me.MetrologySimple.Visible = False
		'
		'listResults
		'
		Me.listResults.AutoArrange = False
		Me.listResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
		Me.listResults.FullRowSelect = True
		Me.listResults.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
		Me.listResults.Location = New System.Drawing.Point(8, 88)
		Me.listResults.MultiSelect = False
		Me.listResults.Name = "listResults"
		Me.listResults.Size = New System.Drawing.Size(368, 80)
		Me.listResults.TabIndex = 15
		Me.listResults.View = System.Windows.Forms.View.Details
		'
		'ColumnHeader1
		'
		Me.ColumnHeader1.Text = "Description"
		Me.ColumnHeader1.Width = 210
		'
		'ColumnHeader2
		'
		Me.ColumnHeader2.Text = "Result Type"
		Me.ColumnHeader2.Width = 81
		'
		'ColumnHeader3
		'
		Me.ColumnHeader3.Text = "Value"
		Me.ColumnHeader3.Width = 72
		'
		'MetrologyComplete
		'
		Me.MetrologyComplete.Enabled = True
		Me.MetrologyComplete.Location = New System.Drawing.Point(384, 240)
		Me.MetrologyComplete.Name = "MetrologyComplete"
		Me.MetrologyComplete.OcxState = CType(resources.GetObject("MetrologyComplete.OcxState"), System.Windows.Forms.AxHost.State)
		Me.MetrologyComplete.Size = New System.Drawing.Size(32, 32)
		Me.MetrologyComplete.TabIndex = 16
		Me.MetrologyComplete.Visible = False
		'
		'ModelFinder
		'
		Me.ModelFinder.Enabled = True
		Me.ModelFinder.Location = New System.Drawing.Point(384, 272)
		Me.ModelFinder.Name = "ModelFinder"
		Me.ModelFinder.OcxState = CType(resources.GetObject("ModelFinder.OcxState"), System.Windows.Forms.AxHost.State)
		Me.ModelFinder.Size = New System.Drawing.Size(32, 32)
		Me.ModelFinder.TabIndex = 17
		Me.ModelFinder.Visible = False
		'
		'Calibration
		'
		Me.Calibration.Enabled = True
		Me.Calibration.Location = New System.Drawing.Point(384, 304)
		Me.Calibration.Name = "Calibration"
		Me.Calibration.OcxState = CType(resources.GetObject("Calibration.OcxState"), System.Windows.Forms.AxHost.State)
		Me.Calibration.Size = New System.Drawing.Size(32, 32)
		Me.Calibration.TabIndex = 18
		Me.Calibration.Visible = False
		'
		'frmExample
		'
		Me.AcceptButton = Me.cmdNext
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.ClientSize = New System.Drawing.Size(472, 552)
		Me.Controls.Add(Me.Calibration)
		Me.Controls.Add(Me.ModelFinder)
		Me.Controls.Add(Me.MetrologyComplete)
		Me.Controls.Add(Me.listResults)
		Me.Controls.Add(Me.MetrologySimple)
		Me.Controls.Add(Me.OwnerSystem)
		Me.Controls.Add(Me.cmdNext)
		Me.Controls.Add(Me.lblComment)
		Me.Controls.Add(Me.lblStep)
		Me.Controls.Add(Me.Display)
		Me.Controls.Add(Me.GraphicContext)
		Me.Controls.Add(Me.ImageBuffer)
		Me.Controls.Add(Me.Application1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "frmExample"
		Me.Text = "MMetrology"
		CType(Me.Application1, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ImageBuffer, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.GraphicContext, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Display, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.OwnerSystem, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MetrologySimple, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.MetrologyComplete, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ModelFinder, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.Calibration, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents ImageBuffer As AxMatrox.ActiveMIL.AxMImage
	Friend WithEvents Display As AxMatrox.ActiveMIL.AxMDisplay
	Friend WithEvents lblStep As System.Windows.Forms.Label
	Friend WithEvents lblComment As System.Windows.Forms.Label
	Friend WithEvents cmdNext As System.Windows.Forms.Button
	Friend WithEvents OwnerSystem As AxMatrox.ActiveMIL.AxMSystem
	Friend WithEvents Application1 As AxMatrox.ActiveMIL.AxMApplication
	Friend WithEvents GraphicContext As AxMatrox.ActiveMIL.AxMGraphicContext
	Friend WithEvents listResults As System.Windows.Forms.ListView
	Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
	Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
	Friend WithEvents MetrologySimple As AxMatrox.ActiveMIL.Metrology.AxMMetrology
	Friend WithEvents MetrologyComplete As AxMatrox.ActiveMIL.Metrology.AxMMetrology
	Friend WithEvents ModelFinder As AxMatrox.ActiveMIL.ModelFinder.AxMModelFinder
	Friend WithEvents Calibration As AxMatrox.ActiveMIL.Calibration.AxMCalibration
#End Region
End Class
