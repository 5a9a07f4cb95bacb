<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandReschedule
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandReschedule))
		Me.KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
		Me.KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
		Me.txtValue = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
		Me.picIcon = New System.Windows.Forms.PictureBox()
		Me.picValue = New System.Windows.Forms.PictureBox()
		Me.cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
		Me.optDate = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
		Me.optTomorrow = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optInterval = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optPlusMonths = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optPlusMM = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optPlusWW = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optPlusHH = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.optPlusDD = New ComponentFactory.Krypton.Toolkit.KryptonRadioButton()
		Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.KryptonPanel.SuspendLayout()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.picValue, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'KryptonPanel
		'
		Me.KryptonPanel.Controls.Add(Me.KryptonLabel1)
		Me.KryptonPanel.Controls.Add(Me.txtValue)
		Me.KryptonPanel.Controls.Add(Me.picIcon)
		Me.KryptonPanel.Controls.Add(Me.picValue)
		Me.KryptonPanel.Controls.Add(Me.cmdOk)
		Me.KryptonPanel.Controls.Add(Me.optDate)
		Me.KryptonPanel.Controls.Add(Me.cmdCancel)
		Me.KryptonPanel.Controls.Add(Me.optTomorrow)
		Me.KryptonPanel.Controls.Add(Me.optInterval)
		Me.KryptonPanel.Controls.Add(Me.optPlusMonths)
		Me.KryptonPanel.Controls.Add(Me.optPlusMM)
		Me.KryptonPanel.Controls.Add(Me.optPlusWW)
		Me.KryptonPanel.Controls.Add(Me.optPlusHH)
		Me.KryptonPanel.Controls.Add(Me.optPlusDD)
		Me.KryptonPanel.Dock = System.Windows.Forms.DockStyle.Fill
		Me.KryptonPanel.Location = New System.Drawing.Point(0, 0)
		Me.KryptonPanel.Name = "KryptonPanel"
		Me.KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.FormMain
		Me.KryptonPanel.Size = New System.Drawing.Size(300, 179)
		Me.KryptonPanel.TabIndex = 0
		'
		'KryptonLabel1
		'
		Me.KryptonLabel1.Location = New System.Drawing.Point(62, 107)
		Me.KryptonLabel1.Name = "KryptonLabel1"
		Me.KryptonLabel1.Size = New System.Drawing.Size(47, 20)
		Me.KryptonLabel1.TabIndex = 77
		Me.KryptonLabel1.Values.Text = "Value :"
		'
		'txtValue
		'
		Me.txtValue.Location = New System.Drawing.Point(133, 107)
		Me.txtValue.Margin = New System.Windows.Forms.Padding(3, 10, 20, 3)
		Me.txtValue.Name = "txtValue"
		Me.txtValue.Size = New System.Drawing.Size(140, 20)
		Me.txtValue.TabIndex = 76
		'
		'picIcon
		'
		Me.picIcon.BackColor = System.Drawing.Color.Transparent
		Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
		Me.picIcon.Location = New System.Drawing.Point(9, 135)
		Me.picIcon.Name = "picIcon"
		Me.picIcon.Size = New System.Drawing.Size(32, 32)
		Me.picIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picIcon.TabIndex = 64
		Me.picIcon.TabStop = False
		'
		'picValue
		'
		Me.picValue.BackColor = System.Drawing.Color.Transparent
		Me.picValue.Image = My.Resources.Resources.pin_blue
		Me.picValue.Location = New System.Drawing.Point(111, 109)
		Me.picValue.Margin = New System.Windows.Forms.Padding(5, 3, 3, 3)
		Me.picValue.Name = "picValue"
		Me.picValue.Size = New System.Drawing.Size(16, 16)
		Me.picValue.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
		Me.picValue.TabIndex = 75
		Me.picValue.TabStop = False
		'
		'cmdOk
		'
		Me.cmdOk.Location = New System.Drawing.Point(47, 142)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(150, 25)
		Me.cmdOk.TabIndex = 65
		Me.cmdOk.Values.Text = "&Ok"
		'
		'optDate
		'
		Me.optDate.Location = New System.Drawing.Point(133, 77)
		Me.optDate.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optDate.Name = "optDate"
		Me.optDate.Size = New System.Drawing.Size(160, 20)
		Me.optDate.TabIndex = 74
		Me.optDate.Values.Text = "At dd-mmm-yyyy hh:mm"
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(203, 142)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(85, 25)
		Me.cmdCancel.TabIndex = 66
		Me.cmdCancel.Values.Text = "&Cancel"
		'
		'optTomorrow
		'
		Me.optTomorrow.Location = New System.Drawing.Point(133, 54)
		Me.optTomorrow.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optTomorrow.Name = "optTomorrow"
		Me.optTomorrow.Size = New System.Drawing.Size(134, 20)
		Me.optTomorrow.TabIndex = 73
		Me.optTomorrow.Values.Text = "Tomorrow at hh:mm"
		'
		'optInterval
		'
		Me.optInterval.Checked = True
		Me.optInterval.Location = New System.Drawing.Point(9, 8)
		Me.optInterval.Name = "optInterval"
		Me.optInterval.Size = New System.Drawing.Size(118, 20)
		Me.optInterval.TabIndex = 67
		Me.optInterval.Values.Text = "Interval (seconds)"
		'
		'optPlusMonths
		'
		Me.optPlusMonths.Location = New System.Drawing.Point(133, 31)
		Me.optPlusMonths.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optPlusMonths.Name = "optPlusMonths"
		Me.optPlusMonths.Size = New System.Drawing.Size(100, 20)
		Me.optPlusMonths.TabIndex = 72
		Me.optPlusMonths.Values.Text = "Plus n Months"
		'
		'optPlusMM
		'
		Me.optPlusMM.Location = New System.Drawing.Point(9, 31)
		Me.optPlusMM.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optPlusMM.Name = "optPlusMM"
		Me.optPlusMM.Size = New System.Drawing.Size(102, 20)
		Me.optPlusMM.TabIndex = 68
		Me.optPlusMM.Values.Text = "Plus n Minutes"
		'
		'optPlusWW
		'
		Me.optPlusWW.Location = New System.Drawing.Point(133, 8)
		Me.optPlusWW.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optPlusWW.Name = "optPlusWW"
		Me.optPlusWW.Size = New System.Drawing.Size(94, 20)
		Me.optPlusWW.TabIndex = 71
		Me.optPlusWW.Values.Text = "Plus n Weeks"
		'
		'optPlusHH
		'
		Me.optPlusHH.Location = New System.Drawing.Point(9, 54)
		Me.optPlusHH.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optPlusHH.Name = "optPlusHH"
		Me.optPlusHH.Size = New System.Drawing.Size(91, 20)
		Me.optPlusHH.TabIndex = 69
		Me.optPlusHH.Values.Text = "Plus n Hours"
		'
		'optPlusDD
		'
		Me.optPlusDD.Location = New System.Drawing.Point(9, 77)
		Me.optPlusDD.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
		Me.optPlusDD.Name = "optPlusDD"
		Me.optPlusDD.Size = New System.Drawing.Size(85, 20)
		Me.optPlusDD.TabIndex = 70
		Me.optPlusDD.Values.Text = "Plus n Days"
		'
		'ErrorProvider1
		'
		Me.ErrorProvider1.ContainerControl = Me
		'
		'frmCommandReschedule
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.cmdCancel
		Me.ClientSize = New System.Drawing.Size(300, 179)
		Me.ControlBox = False
		Me.Controls.Add(Me.KryptonPanel)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmCommandReschedule"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Reschedule Properties"
		CType(Me.KryptonPanel, System.ComponentModel.ISupportInitialize).EndInit()
		Me.KryptonPanel.ResumeLayout(False)
		Me.KryptonPanel.PerformLayout()
		CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.picValue, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel

	Public Sub New()

		' This call is required by the Windows Form Designer.
		InitializeComponent()

		' Add any initialization after the InitializeComponent() call.

	End Sub

	Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
	Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
	Friend WithEvents picIcon As System.Windows.Forms.PictureBox
	Friend WithEvents optDate As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optTomorrow As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optPlusMonths As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optPlusWW As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optPlusDD As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optPlusHH As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optPlusMM As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents optInterval As ComponentFactory.Krypton.Toolkit.KryptonRadioButton
	Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
	Friend WithEvents txtValue As ComponentFactory.Krypton.Toolkit.KryptonTextBox
	Friend WithEvents picValue As PictureBox
	Friend WithEvents ErrorProvider1 As ErrorProvider
End Class
