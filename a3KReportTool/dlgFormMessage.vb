''' <summary>
''' Shows a custom message box. Callers set the four public fields after construction and before the
''' form loads. The Load handler then picks a system icon, builds the button row inside
''' GradientPanel1, and copies the caption and message onto the form. Each runtime button carries a
''' DialogResult, so when the form is shown modally a click closes it with that result. Enter and
''' Escape are wired through AcceptButton and CancelButton, and changing the fields after Load does
''' not update the form.
''' </summary>
Public Class dlgFormMessage

    ''' <summary>
    ''' Values that share an enum number with a matched case, such as Stop or Hand with Error, show
    ''' the same icon. None leaves pIcon's image as designed.
    ''' </summary>
    Public msgIcon As MessageBoxIcon = MessageBoxIcon.None
    ''' <summary>
    ''' Selects which button set drawButtons builds. Unmatched values add no buttons.
    ''' </summary>
    Public msgButtons As MessageBoxButtons = MessageBoxButtons.OK
    Public msgString As String = ""
    Public msgCaption As String = ""

    Sub New()
        InitializeComponent()
    End Sub

    '========================
    '= Pre-Loading Controls =
    '========================

    '[Class Information]
    '============================================================================
    '= Name: drawIcon()
    '= Arguments: None
    '= Returns: None
    '= Type: Subroutine
    '============================================================================
    Private Sub drawIcon()
        Select Case msgIcon
            Case MessageBoxIcon.Information
                pIcon.Image = SystemIcons.Information.ToBitmap()
            Case MessageBoxIcon.Error
                pIcon.Image = SystemIcons.Error.ToBitmap()
            Case MessageBoxIcon.Warning
                ' The Warning value is drawn with the Exclamation system icon.
                pIcon.Image = SystemIcons.Exclamation.ToBitmap()
            Case MessageBoxIcon.Question
                pIcon.Image = SystemIcons.Question.ToBitmap()
        End Select
    End Sub

    '[Class Information]
    '============================================================================
    '= Name: createButton()
    '= Arguments:
    '=           - buttonName As String
    '=           - buttonText As String
    '=           - dialogresult As DialogResult
    '=           - isDefault As Boolean
    '= Returns: Syncfusion.Windows.Forms.ButtonAdv
    '= Type: Function
    '============================================================================
    Private Function createButton(ByVal buttonName As String, ByVal buttonText As String, ByVal dialogresult As DialogResult, ByVal isDefault As Boolean) As Syncfusion.Windows.Forms.ButtonAdv
        ' No Location is set here, so where the button sits within GradientPanel1 is left to the
        ' panel.
        Dim btn As New Syncfusion.Windows.Forms.ButtonAdv()
        btn.Appearance = Syncfusion.Windows.Forms.ButtonAppearance.Office2007
        btn.DialogResult = dialogresult
        btn.Name = buttonName
        btn.Text = buttonText
        btn.Size = New System.Drawing.Size(75, 22)
        GradientPanel1.Controls.Add(btn)

        If isDefault Then
            ' Lets Enter press this button. In every case of drawButtons, exactly one button
            ' passes True.
            Me.AcceptButton = btn
        End If

        Return btn
    End Function

    Private Sub drawButtons()
        ' Buttons are added to the panel in the order created. Escape maps to Cancel, or to No
        ' when there is no Cancel.
        Select Case msgButtons
            Case MessageBoxButtons.OK
                btnOK = createButton("btnOK", My.Resources.Resources.RT_COMM_BTN_OK, Windows.Forms.DialogResult.OK, True)
            Case MessageBoxButtons.OKCancel
                btnOK = createButton("btnOK", My.Resources.Resources.RT_COMM_BTN_OK, Windows.Forms.DialogResult.OK, True)
                btnCancel = createButton("btnCancel", My.Resources.Resources.RT_COMM_BTN_CANCEL, Windows.Forms.DialogResult.Cancel, False)
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.RetryCancel
                btnRetry = createButton("btnRetry", My.Resources.Resources.RT_COMM_BTN_RETRY, Windows.Forms.DialogResult.Retry, True)
                btnCancel = createButton("btnCancel", My.Resources.Resources.RT_COMM_BTN_CANCEL, Windows.Forms.DialogResult.Cancel, False)
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.YesNo
                btnYes = createButton("btnYes", My.Resources.Resources.RT_COMM_BTN_YES, Windows.Forms.DialogResult.Yes, True)
                btnNo = createButton("btnNo", My.Resources.Resources.RT_COMM_BTN_NO, Windows.Forms.DialogResult.No, False)
                ' YesNo has no Cancel button, so Escape returns No.
                Me.CancelButton = btnNo
            Case MessageBoxButtons.YesNoCancel
                btnYes = createButton("btnYes", My.Resources.Resources.RT_COMM_BTN_YES, Windows.Forms.DialogResult.Yes, True)
                btnNo = createButton("btnNo", My.Resources.Resources.RT_COMM_BTN_NO, Windows.Forms.DialogResult.No, False)
                btnCancel = createButton("btnCancel", My.Resources.Resources.RT_COMM_BTN_CANCEL, Windows.Forms.DialogResult.Cancel, False)
                Me.CancelButton = btnCancel
            Case MessageBoxButtons.AbortRetryIgnore
                btnAbort = createButton("btnAbort", My.Resources.Resources.RT_COMM_BTN_ABORT, Windows.Forms.DialogResult.Abort, False)
                btnRetry = createButton("btnRetry", My.Resources.Resources.RT_COMM_BTN_RETRY, Windows.Forms.DialogResult.Retry, True)
                ' AbortRetryIgnore sets no CancelButton, so Escape maps to no button here.
                btnIgnore = createButton("btnIgnore", My.Resources.Resources.RT_COMM_BTN_IGNORE, Windows.Forms.DialogResult.Ignore, False)
        End Select
    End Sub

    Private Sub dlgFormMessage_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Layout runs at Load rather than in New, so field values set between construction and
        ' showing take effect.
        drawIcon()
        drawButtons()
        Me.Text = msgCaption
        lblMessage.Text = msgString
    End Sub


End Class
