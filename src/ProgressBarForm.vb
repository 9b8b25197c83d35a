' Progress dialog whose Stop button sets stopRequest on the Form1 passed to its constructor, then
' disables itself and shows a stop message.
Imports Rcad = RootPro.RootProCAD
Imports System
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class ProgressBarForm

    Public Sub New(ByVal form1 As Form1)

        Me.InitializeComponent()
        Me.convertForm = form1

    End Sub

    Private convertForm As Form1


    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click

        convertForm.stopRequest = True

        ' Disabling the button keeps further clicks from repeating the request.
        StopButton.Enabled = False

        StopMsglabel.Visible = True

    End Sub

End Class
