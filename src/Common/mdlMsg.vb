Namespace GarviLin.Catalogue
    Public Module mdlMsg
        ''' <summary>
        ''' The program's message box: the title, the text in the given alignment and the buttons
        ''' the style asks for. Returns the button pressed.
        ''' </summary>
        Public Function Thongbao(ByVal message As String, Optional ByVal style As MsgBoxStyle = MsgBoxStyle.OkOnly, Optional ByVal title As String = "", Optional ByVal alignment As ContentAlignment = ContentAlignment.MiddleCenter) As MsgBoxResult
            ' The Using disposes the dialog once it closes, since a form shown with ShowDialog is
            ' not disposed on closing.
            Using frm As New frmThongbao(message, style, title, alignment)
                ' DialogResult and MsgBoxResult share their numbers (OK 1, Cancel 2, Yes 6, No 7),
                ' so the cast maps the pressed button directly; closing by the title bar gives
                ' Cancel.
                Return CType(frm.ShowDialog(), MsgBoxResult)
            End Using
        End Function
    End Module

    Public Class frmThongbao
        Inherits Form
        Public ReadOnly lblMessage As New Label

        Public Sub New(ByVal message As String, ByVal style As MsgBoxStyle, ByVal title As String, ByVal alignment As ContentAlignment)
            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 40, .FlowDirection = FlowDirection.RightToLeft}
            Dim kinds() As DialogResult
            ' Only the low three bits pick the buttons and icon bits drop out, e.g. Critical (16)
            ' Or YesNo (4) gives 4, so YesNo.
            Select Case style And 7
                ' Each list is reversed because the panel flows right to left, so OK stands left
                ' of Cancel.
                Case MsgBoxStyle.OkCancel : kinds = {DialogResult.Cancel, DialogResult.OK}
                Case MsgBoxStyle.AbortRetryIgnore : kinds = {DialogResult.Ignore, DialogResult.Retry, DialogResult.Abort}
                Case MsgBoxStyle.YesNoCancel : kinds = {DialogResult.Cancel, DialogResult.No, DialogResult.Yes}
                Case MsgBoxStyle.YesNo : kinds = {DialogResult.No, DialogResult.Yes}
                Case MsgBoxStyle.RetryCancel : kinds = {DialogResult.Cancel, DialogResult.Retry}
                Case Else : kinds = {DialogResult.OK}
            End Select
            For Each kind As DialogResult In kinds
                Dim cmd As New Button With {.Text = kind.ToString(), .DialogResult = kind}
                buttons.Controls.Add(cmd)
                ' The last button added, the leftmost (OK, Yes, Abort or Retry), is the one Enter
                ' presses.
                AcceptButton = cmd
            Next
            lblMessage.Text = message
            lblMessage.TextAlign = alignment
            lblMessage.Dock = DockStyle.Fill
            Text = title
            ClientSize = New Size(360, 130)
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ' The Fill label goes in before the bottom panel so the panel docks first and the
            ' label takes the rest.
            Controls.Add(lblMessage)
            Controls.Add(buttons)
        End Sub
    End Class
End Namespace
