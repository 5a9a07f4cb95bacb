''' <summary>
''' Dialog for editing a function command's settings. Load reads six values from the shared garrData
''' array into two handle combos, a function combo and three option boxes. On OK, cmdOk_Click joins
''' them back into gData with MASTER_SEP_5, in the same order. Both handle combos list only database
''' presets whose driver is neither text nor XML. Choosing a function relabels the three option
''' rows, enables only the rows that have a label, and for GetPIDs also disables the source handle.
''' Each picture icon focuses its field and then opens the shared menu from ContextPopupMenu.
''' </summary>
Public Class frmCommandrsFunction
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' Any exception while loading is swallowed, so a failure partway through leaves the later
    ''' fields unfilled and the dialog still opens.
    ''' </summary>
    Private Sub frmCommandrsFunction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '//clear combo
            Me.cmbInputHandle.Items.Clear()
            Me.cmbOutputHandle.Items.Clear()
            '//fill combo
            For Each gTmpPreset As clsDBpreset In gDatabasePresets
                ' Text and XML presets are skipped, so neither combo ever offers them as a handle.
                If gTmpPreset.dbDriver = DatabaseDriver.dbText Then Continue For
                If gTmpPreset.dbDriver = DatabaseDriver.dbXML Then Continue For
                Me.cmbInputHandle.Items.Add(gTmpPreset.dbName)
                Me.cmbOutputHandle.Items.Add(gTmpPreset.dbName)
            Next
            '//fill values
            If garrData(0) <> "" Then Me.cmbInputHandle.Text = garrData(0)
            If garrData(1) <> "" Then Me.cmbOutputHandle.Text = garrData(1)
            ' Setting cmbFunction.Text can select a matching item and raise SelectedIndexChanged,
            ' which relabels the option rows before their values are filled below.
            If garrData(2) <> "" Then Me.cmbFunction.Text = garrData(2)
            Me.txtOption1.Text = garrData(3)
            Me.txtOption2.Text = garrData(4)
            Me.txtOption3.Text = garrData(5)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        '//validate form
        If Me.cmbInputHandle.Enabled Then
            If Me.cmbInputHandle.Text = "" Then
                Me.ErrorProvider1.SetError(cmbInputHandle, "Source handle not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(cmbInputHandle, "")
            End If
        End If
        If Me.cmbOutputHandle.Enabled Then
            If Me.cmbOutputHandle.Text = "" Then
                Me.ErrorProvider1.SetError(cmbOutputHandle, "Destination handle not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(cmbOutputHandle, "")
            End If
        End If
        If Me.cmbFunction.Text = "" Then
            Me.ErrorProvider1.SetError(cmbFunction, "Function not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(cmbFunction, "")
        End If
        '//***
        '//pass back optionsstring
        gData = Me.cmbInputHandle.Text & MASTER_SEP_5
        gData = gData & Me.cmbOutputHandle.Text & MASTER_SEP_5
        gData = gData & Me.cmbFunction.Text & MASTER_SEP_5
        gData = gData & txtOption1.Text & MASTER_SEP_5
        gData = gData & txtOption2.Text & MASTER_SEP_5
        gData = gData & txtOption3.Text
        '//return OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        '//return cancel
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub cmbFunction_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFunction.SelectedIndexChanged
        ' A function name that matches neither case leaves the labels and source-handle controls
        ' as they were.
        Select Case Me.cmbFunction.Text
            Case "Cumul"
                Me.lblOption1.Text = "Inputfield Name or Value :"
                Me.lblOption2.Text = "Resetfield Name :"
                Me.lblOption3.Text = "Outputfield Name :"
                Me.picInputHandle.Enabled = True
                Me.cmbInputHandle.Enabled = True
                Me.lblSourceHandle.Enabled = True
            Case "GetPIDs"
                Me.lblOption1.Text = "Process Name (regular-expression) :"
                Me.lblOption2.Text = ""
                Me.lblOption3.Text = ""
                Me.picInputHandle.Enabled = False
                Me.cmbInputHandle.Enabled = False
                Me.lblSourceHandle.Enabled = False
        End Select
        '//enable/disable textboxes
        Dim xTmp As Boolean
        ' Each option row is enabled only when its label is non-empty, so GetPIDs enables just the
        ' first row while Cumul enables all three.
        If Me.lblOption1.Text <> "" Then xTmp = True Else xTmp = False
        Me.lblOption1.Enabled = xTmp
        Me.picOption1.Enabled = xTmp
        Me.txtOption1.Enabled = xTmp
        If Me.lblOption2.Text <> "" Then xTmp = True Else xTmp = False
        Me.lblOption2.Enabled = xTmp
        Me.picOption2.Enabled = xTmp
        Me.txtOption2.Enabled = xTmp
        If Me.lblOption3.Text <> "" Then xTmp = True Else xTmp = False
        Me.lblOption3.Enabled = xTmp
        Me.picOption3.Enabled = xTmp
        Me.txtOption3.Enabled = xTmp
    End Sub
    Private Sub picInputHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picInputHandle.MouseDown
        '//attach database
        With Me.cmbInputHandle
            '//maintain selections
            Dim xStart As Integer = .SelectionStart
            Dim xLength As Integer = .SelectionLength
            ' The selection start and length are saved before focusing and restored afterwards, so
            ' the user's text selection is kept when the menu opens.
            .Focus()
            .SelectionStart = xStart
            .SelectionLength = xLength
        End With
        '//***
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    ''' <summary>
    ''' Mirrors the input-handle handler, but for the destination combo.
    ''' </summary>
    Private Sub picOutputHandle_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOutputHandle.MouseDown
        '//attach database
        With Me.cmbOutputHandle
            '//maintain selections
            Dim xStart As Integer = .SelectionStart
            Dim xLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = xStart
            .SelectionLength = xLength
        End With
        '//***
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picOption1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption1.MouseDown
        ' The matching text box is focused first, so it is the active control when the menu opens.
        txtOption1.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picOption2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption2.MouseDown
        txtOption2.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub picOption3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picOption3.MouseDown
        txtOption3.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
    Private Sub frmCommandrsFunction_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Shown runs after Load has filled the fields, so Cancel holds focus when the dialog first
        ' appears.
        Me.cmdCancel.Focus()
    End Sub
End Class
