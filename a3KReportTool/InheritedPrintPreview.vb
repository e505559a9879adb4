Imports System.Drawing.Printing
Imports System.Windows.Forms
Public Class InheritedPrintPreview
    Inherits PrintPreviewDialog

    Private tsb As ToolStripButton

    ''' <summary>
    ''' Takes the ToolStrip among Controls (Windows) and its print button at Items(0). Mono's
    ''' dialog has a ToolBar instead, whose print button 0 prints nothing: it opens our dialog.
    ''' </summary>
    Public Sub New()
        Dim button As ToolStripButton
        Dim toolstrip As ToolStrip

        ' Get a reference to the Toolstrip in order to 
        ' configure the Toolstrip with a customized 
        ' print button.
        toolstrip = Me.Controls.OfType(Of ToolStrip)().FirstOrDefault()
        If toolstrip Is Nothing Then
            Dim bar As ToolBar = Me.Controls.OfType(Of ToolBar)().First()
            AddHandler bar.ButtonClick, Sub(s, e) If e.Button Is bar.Buttons(0) Then tsb_click(s, e)
            Return
        End If

        ' Get a reference to the standard toolstrip print 
        ' button that ships with PrintPreviewDialog.
        tsb = DirectCast(toolstrip.Items(0), ToolStripButton)

        ' Disable the original Print button by making it invisible
        ' and unavailable to the user.
        tsb.Enabled = False
        tsb.Visible = False

        ' Configure a customized Print button that will be displayed in
        ' the PrintPreviewDialog toolstrip.
        button = New ToolStripButton( _
            "Print", _
            tsb.Image, _
            New EventHandler(AddressOf tsb_click))

        ' Display the Image instead of text on the Toolstrip.
        button.DisplayStyle = ToolStripItemDisplayStyle.Image

        ' Add the customized print button to the Toolstrip.
        toolstrip.Items.Insert(1, button)

    End Sub

    ''' <summary>
    ''' Cancelling the printer dialog prints nothing.
    ''' </summary>
    Private Sub tsb_click(ByVal sender As Object, ByVal e As EventArgs)
        Dim dlg As PrintDialog = New PrintDialog()
        ' The dialog works on Document's own settings, so the chosen copies and other settings
        ' print too.
        dlg.Document = Document

        ' Display the PrintDialog.
        If dlg.ShowDialog() = DialogResult.OK Then
            Document.PrinterSettings.PrinterName = dlg.PrinterSettings.PrinterName
            ' Mono's preview leaves its preview controller on Document; this is the default one.
            Document.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController())
            Document.Print()
        End If
    End Sub

End Class
