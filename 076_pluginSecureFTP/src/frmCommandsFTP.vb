<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class frmCommandsFTP
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control here is declared Friend WithEvents. Friend lets any code in this assembly
    ''' reach it. WithEvents is what allows a method to bind to the control's events with a Handles
    ''' clause. Dropping WithEvents, or renaming a field without updating every Handles clause that
    ''' names it, stops the project from compiling. Assigning a new instance to a WithEvents field
    ''' moves those bindings to the new object. The Windows Forms designer rewrites this declaration
    ''' list, so hand edits here can be lost the next time the form is saved in the designer.
    ''' </summary>
    Friend WithEvents KryptonPanel As ComponentFactory.Krypton.Toolkit.KryptonPanel
    ''' <summary>
    ''' picSecureUpload is a standard Windows Forms PictureBox rather than a Krypton control, so
    ''' Krypton palette settings do not restyle it. Its look comes only from its own Image and
    ''' sizing properties, and the same holds for every PictureBox field declared below.
    ''' </summary>
    Friend WithEvents picSecureUpload As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each of these fields holds Nothing until an instance is assigned to it. Reading a member
    ''' through a field that is still Nothing throws NullReferenceException, so code that touches
    ''' the controls must run only after they are created.
    ''' </summary>
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents picSecure As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' KryptonButton implements IButtonControl and has a DialogResult property. That lets cmdCancel
    ''' or cmdOk close a modal ShowDialog call, or act as the form's AcceptButton or CancelButton,
    ''' without a Click handler, depending on how those properties are set.
    ''' </summary>
    Friend WithEvents cmdCancel As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdOk As ComponentFactory.Krypton.Toolkit.KryptonButton
    ''' <summary>
    ''' A KryptonNavigator shows one KryptonPage at a time out of its Pages collection. The page
    ''' fields that follow are only references: a page appears in a navigator only once it has been
    ''' added to that navigator's Pages.
    ''' </summary>
    Friend WithEvents navMain As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageFTPserver As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSource As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSourceUpload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDestination As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageDestinationUpload As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageOptions As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageSecurity As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel3 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' The KryptonTextBox Text property is an ordinary String held by the control. Whether typed
    ''' characters are shown masked depends on its PasswordChar or UseSystemPasswordChar setting,
    ''' and this declaration does not fix either one.
    ''' </summary>
    Friend WithEvents txtPassword As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picPassword As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtUsername As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picUsername As System.Windows.Forms.PictureBox
    Friend WithEvents lblHostname As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtHostname As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picHostname As System.Windows.Forms.PictureBox
    Friend WithEvents chkProcesAllFiles As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents chkIncludeSubdir As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel12 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSearchPattern As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSearchPattern As System.Windows.Forms.PictureBox
    Friend WithEvents KryptonLabel11 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtRootPath As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picRootPath As System.Windows.Forms.PictureBox
    Friend WithEvents cmdBrowseSourceUpload As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblUpload As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtSourceUpload As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picSourceUpload As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' Each KryptonNavigator field keeps its own Pages collection and its own selected page.
    ''' Switching pages in navMain therefore leaves the selection in navOverwrite, KryptonNavigator1
    ''' and KryptonNavigator4 unchanged.
    ''' </summary>
    Friend WithEvents navOverwrite As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonPage2 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents cmdBrowseDestination As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents KryptonLabel14 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationFolder As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationFolder As System.Windows.Forms.PictureBox
    Friend WithEvents lblOptionalFilename As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationFilename As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationFilename As System.Windows.Forms.PictureBox
    Friend WithEvents chkCreateDirUpload As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonLabel20 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtDestinationUpload As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents picDestinationUpload As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A KryptonComboBox such as cmbAuthenticationType or cmbCharSet reports SelectedIndex as -1
    ''' and SelectedItem as Nothing when no entry is chosen. An index only has meaning relative to
    ''' the order the items were added, so reordering the items changes what each stored index
    ''' selects.
    ''' </summary>
    Friend WithEvents cmbAuthenticationType As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel4 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents txtPrivateKeyFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblP2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picPrivateKeyFile As System.Windows.Forms.PictureBox
    Friend WithEvents picStableTime As System.Windows.Forms.PictureBox
    Friend WithEvents chkCheckStableTime As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents cmbCharSet As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KryptonLabel6 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents chkSecureMode As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KryptonNavigator1 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents pageConfig1 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents pageAdvanced As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel9 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel10 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picUploadBlocksize As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The Text of txtUploadBlocksize, like that of txtDownloadBlocksize, is a String, so any
    ''' numeric block size has to be converted from it. For empty input, CInt("") throws
    ''' InvalidCastException and Integer.Parse("") throws FormatException, while Integer.TryParse
    ''' returns False and leaves the result at 0.
    ''' </summary>
    Friend WithEvents txtUploadBlocksize As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonLabel7 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonLabel8 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picDownloadBlocksize As System.Windows.Forms.PictureBox
    Friend WithEvents txtDownloadBlocksize As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents chkAutoAdjust As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents lblNewline1 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picLocalNewLineConvention As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A single-line text box returns exactly the characters typed into it. Typing the escape
    ''' sequence \r\n gives four characters, not a carriage return and a line feed, unless some code
    ''' converts them.
    ''' </summary>
    Friend WithEvents txtLocalNewLineConvention As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblNewline2 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents picRemoteNewLineConvention As System.Windows.Forms.PictureBox
    Friend WithEvents txtRemoteNewLineConvention As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KryptonNavigator4 As ComponentFactory.Krypton.Navigator.KryptonNavigator
    Friend WithEvents KryptonPage3 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonPage4 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel15 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonPage7 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel16 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonPage8 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel17 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonPage9 As ComponentFactory.Krypton.Navigator.KryptonPage
    Friend WithEvents KryptonLabel18 As ComponentFactory.Krypton.Toolkit.KryptonLabel
    ''' <summary>
    ''' KryptonCheckedListBox reports checked entries through its checked-items and checked-indices
    ''' collections. Any mapping between list positions and stored values therefore depends on the
    ''' items being added in a fixed order.
    ''' </summary>
    Friend WithEvents chkKEX As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    ''' <summary>
    ''' Each of chkKEX, chkEnc, chkMAC and chkPK is declared next to a cmdDefault button and a
    ''' cmdToggle button. Setting check state in code with SetItemChecked raises ItemCheck just as a
    ''' click does, so an ItemCheck handler also runs during resets done in code.
    ''' </summary>
    Friend WithEvents cmdDefaultKEX As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdDefaultEnc As ComponentFactory.Krypton.Toolkit.KryptonButton
    ''' <summary>
    ''' ItemCheck fires before the check state changes. Inside the handler the new state is only in
    ''' e.NewValue, and the CheckedItems and CheckedIndices collections still show the old state.
    ''' For example, checking the third item of an empty list gives NewValue Checked while
    ''' CheckedIndices.Count is still 0.
    ''' </summary>
    Friend WithEvents chkEnc As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents cmdDefaultMAC As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkMAC As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    Friend WithEvents cmdDefaultPK As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents chkPK As ComponentFactory.Krypton.Toolkit.KryptonCheckedListBox
    ''' <summary>
    ''' The four toggle buttons are separate fields, each with its own events. Code shared between
    ''' them has to be bound by listing several controls in a single Handles clause or by calling a
    ''' common method from each handler.
    ''' </summary>
    Friend WithEvents cmdToggleKEX As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdToggleENC As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdToggleMAC As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdTogglePK As ComponentFactory.Krypton.Toolkit.KryptonButton
    ''' <summary>
    ''' chkAutoAdjustCiphers is the last field declared, but that has no effect on tab order or
    ''' stacking. Tab order follows TabIndex, and stacking follows the order in which controls are
    ''' added to their parent's Controls collection.
    ''' </summary>
    Friend WithEvents chkAutoAdjustCiphers As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
