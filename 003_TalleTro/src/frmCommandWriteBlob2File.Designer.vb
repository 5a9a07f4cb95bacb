<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCommandWriteBlob2File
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
        components = New ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommandWriteBlob2File))
        KryptonPanel = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        KryptonLabel3 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtColumnName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picColumnName = New PictureBox()
        KryptonLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        txtOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        picOutputFile = New PictureBox()
        cmdBrowseOutputFile = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        picIconSmall = New PictureBox()
        cmdCancel = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        cmdOk = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        picIcon = New PictureBox()
        KryptonLabel2 = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        picInputHandle = New PictureBox()
        cmbInputHandle = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        ErrorProvider1 = New ErrorProvider(components)
        SaveFileDialog1 = New SaveFileDialog()
        CType(KryptonPanel, ComponentModel.ISupportInitialize).BeginInit()
        KryptonPanel.SuspendLayout()
        CType(picColumnName, ComponentModel.ISupportInitialize).BeginInit()
        CType(picOutputFile, ComponentModel.ISupportInitialize).BeginInit()
        CType(picIconSmall, ComponentModel.ISupportInitialize).BeginInit()
        CType(picIcon, ComponentModel.ISupportInitialize).BeginInit()
        CType(picInputHandle, ComponentModel.ISupportInitialize).BeginInit()
        CType(cmbInputHandle, ComponentModel.ISupportInitialize).BeginInit()
        CType(ErrorProvider1, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' KryptonPanel
        ' 
        KryptonPanel.Controls.Add(KryptonLabel3)
        KryptonPanel.Controls.Add(txtColumnName)
        KryptonPanel.Controls.Add(picColumnName)
        KryptonPanel.Controls.Add(KryptonLabel1)
        KryptonPanel.Controls.Add(txtOutputFile)
        KryptonPanel.Controls.Add(picOutputFile)
        KryptonPanel.Controls.Add(cmdBrowseOutputFile)
        KryptonPanel.Controls.Add(picIconSmall)
        KryptonPanel.Controls.Add(cmdCancel)
        KryptonPanel.Controls.Add(cmdOk)
        KryptonPanel.Controls.Add(picIcon)
        KryptonPanel.Controls.Add(KryptonLabel2)
        KryptonPanel.Controls.Add(picInputHandle)
        KryptonPanel.Controls.Add(cmbInputHandle)
        KryptonPanel.Dock = DockStyle.Fill
        KryptonPanel.Location = New Point(0, 0)
        KryptonPanel.Name = "KryptonPanel"
        KryptonPanel.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelAlternate
        KryptonPanel.Size = New Size(522, 215)
        KryptonPanel.TabIndex = 0
        ' 
        ' KryptonLabel3
        ' 
        KryptonLabel3.Location = New Point(40, 62)
        KryptonLabel3.Name = "KryptonLabel3"
        KryptonLabel3.Size = New Size(95, 20)
        KryptonLabel3.TabIndex = 188
        KryptonLabel3.Values.Text = "Column Name :"
        ' 
        ' txtColumnName
        ' 
        txtColumnName.Location = New Point(44, 84)
        txtColumnName.Name = "txtColumnName"
        txtColumnName.Size = New Size(248, 20)
        txtColumnName.TabIndex = 1
        ' 
        ' picColumnName
        ' 
        picColumnName.BackColor = Color.Transparent
        picColumnName.Image = My.Resources.Resources.pin_blue
        picColumnName.Location = New Point(22, 86)
        picColumnName.Margin = New Padding(5, 3, 3, 3)
        picColumnName.Name = "picColumnName"
        picColumnName.Size = New Size(16, 16)
        picColumnName.SizeMode = PictureBoxSizeMode.AutoSize
        picColumnName.TabIndex = 186
        picColumnName.TabStop = False
        ' 
        ' KryptonLabel1
        ' 
        KryptonLabel1.Location = New Point(40, 110)
        KryptonLabel1.Name = "KryptonLabel1"
        KryptonLabel1.Size = New Size(77, 20)
        KryptonLabel1.TabIndex = 184
        KryptonLabel1.Values.Text = "Output File :"
        ' 
        ' txtOutputFile
        ' 
        txtOutputFile.Location = New Point(44, 132)
        txtOutputFile.Name = "txtOutputFile"
        txtOutputFile.Size = New Size(436, 20)
        txtOutputFile.TabIndex = 2
        ' 
        ' picOutputFile
        ' 
        picOutputFile.BackColor = Color.Transparent
        picOutputFile.Image = My.Resources.Resources.pin_blue
        picOutputFile.Location = New Point(22, 134)
        picOutputFile.Margin = New Padding(5, 3, 3, 3)
        picOutputFile.Name = "picOutputFile"
        picOutputFile.Size = New Size(16, 16)
        picOutputFile.SizeMode = PictureBoxSizeMode.AutoSize
        picOutputFile.TabIndex = 182
        picOutputFile.TabStop = False
        ' 
        ' cmdBrowseOutputFile
        ' 
        cmdBrowseOutputFile.AutoSize = True
        cmdBrowseOutputFile.Location = New Point(486, 128)
        cmdBrowseOutputFile.Margin = New Padding(3, 3, 10, 3)
        cmdBrowseOutputFile.Name = "cmdBrowseOutputFile"
        cmdBrowseOutputFile.Size = New Size(25, 24)
        cmdBrowseOutputFile.TabIndex = 3
        cmdBrowseOutputFile.Values.Image = CType(resources.GetObject("cmdBrowseOutputFile.Values.Image"), Image)
        cmdBrowseOutputFile.Values.Text = ""
        ' 
        ' picIconSmall
        ' 
        picIconSmall.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        picIconSmall.BackColor = Color.Transparent
        picIconSmall.Image = CType(resources.GetObject("picIconSmall.Image"), Image)
        picIconSmall.Location = New Point(44, 171)
        picIconSmall.Name = "picIconSmall"
        picIconSmall.Size = New Size(16, 16)
        picIconSmall.SizeMode = PictureBoxSizeMode.AutoSize
        picIconSmall.TabIndex = 181
        picIconSmall.TabStop = False
        picIconSmall.Visible = False
        ' 
        ' cmdCancel
        ' 
        cmdCancel.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
        cmdCancel.DialogResult = DialogResult.Cancel
        cmdCancel.Location = New Point(363, 178)
        cmdCancel.Margin = New Padding(3, 3, 10, 3)
        cmdCancel.Name = "cmdCancel"
        cmdCancel.Size = New Size(149, 25)
        cmdCancel.TabIndex = 5
        cmdCancel.Values.Text = "&Cancel"
        ' 
        ' cmdOk
        ' 
        cmdOk.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        cmdOk.Location = New Point(44, 178)
        cmdOk.Name = "cmdOk"
        cmdOk.Size = New Size(313, 25)
        cmdOk.TabIndex = 4
        cmdOk.Values.Text = "&Ok"
        ' 
        ' picIcon
        ' 
        picIcon.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
        picIcon.BackColor = Color.Transparent
        picIcon.Image = CType(resources.GetObject("picIcon.Image"), Image)
        picIcon.Location = New Point(6, 171)
        picIcon.Name = "picIcon"
        picIcon.Size = New Size(32, 32)
        picIcon.SizeMode = PictureBoxSizeMode.AutoSize
        picIcon.TabIndex = 180
        picIcon.TabStop = False
        ' 
        ' KryptonLabel2
        ' 
        KryptonLabel2.Location = New Point(40, 13)
        KryptonLabel2.Margin = New Padding(3, 10, 3, 3)
        KryptonLabel2.Name = "KryptonLabel2"
        KryptonLabel2.Size = New Size(96, 20)
        KryptonLabel2.TabIndex = 175
        KryptonLabel2.Values.Text = "Source Handle :"
        ' 
        ' picInputHandle
        ' 
        picInputHandle.BackColor = Color.Transparent
        picInputHandle.Image = My.Resources.Resources.pin_blue
        picInputHandle.Location = New Point(22, 38)
        picInputHandle.Margin = New Padding(10, 3, 3, 3)
        picInputHandle.Name = "picInputHandle"
        picInputHandle.Size = New Size(16, 16)
        picInputHandle.SizeMode = PictureBoxSizeMode.AutoSize
        picInputHandle.TabIndex = 174
        picInputHandle.TabStop = False
        ' 
        ' cmbInputHandle
        ' 
        cmbInputHandle.DropDownWidth = 207
        cmbInputHandle.Location = New Point(44, 35)
        cmbInputHandle.Margin = New Padding(3, 15, 3, 3)
        cmbInputHandle.Name = "cmbInputHandle"
        cmbInputHandle.Size = New Size(248, 21)
        cmbInputHandle.Sorted = True
        cmbInputHandle.TabIndex = 0
        ' 
        ' ErrorProvider1
        ' 
        ErrorProvider1.ContainerControl = Me
        ' 
        ' frmCommandWriteBlob2File
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        CancelButton = cmdCancel
        ClientSize = New Size(522, 215)
        ControlBox = False
        Controls.Add(KryptonPanel)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Name = "frmCommandWriteBlob2File"
        StartPosition = FormStartPosition.CenterScreen
        Text = "WriteBlob2File Properties"
        CType(KryptonPanel, ComponentModel.ISupportInitialize).EndInit()
        KryptonPanel.ResumeLayout(False)
        KryptonPanel.PerformLayout()
        CType(picColumnName, ComponentModel.ISupportInitialize).EndInit()
        CType(picOutputFile, ComponentModel.ISupportInitialize).EndInit()
        CType(picIconSmall, ComponentModel.ISupportInitialize).EndInit()
        CType(picIcon, ComponentModel.ISupportInitialize).EndInit()
        CType(picInputHandle, ComponentModel.ISupportInitialize).EndInit()
        CType(cmbInputHandle, ComponentModel.ISupportInitialize).EndInit()
        CType(ErrorProvider1, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Public Sub New()
        InitializeComponent()
    End Sub

    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picInputHandle As PictureBox
    Friend WithEvents cmbInputHandle As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents picIconSmall As PictureBox
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents picIcon As PictureBox
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtColumnName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picColumnName As PictureBox
    Friend WithEvents KryptonLabel1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtOutputFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picOutputFile As PictureBox
    Friend WithEvents cmdBrowseOutputFile As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents ErrorProvider1 As ErrorProvider
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog

End Class
