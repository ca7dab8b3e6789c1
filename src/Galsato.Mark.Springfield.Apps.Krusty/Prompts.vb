Imports System.Resources

''' <summary>
''' The small question windows MainForm shows: a message and the buttons whose DialogResult
''' the caller reads.
''' </summary>
Public Class PromptForm
    Inherits Form

    Protected Shared textRes As New ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly())

    Protected Sub New(ByVal Message As String, ByVal ParamArray Results() As DialogResult)
        Text = Application.ProductName
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(380, 130)
        Controls.Add(New Label With {.Text = Message, .Location = New Point(12, 12), .Size = New Size(356, 76)})
        For i As Integer = 0 To Results.Length - 1
            Dim btn As New Button With {.Text = textRes.GetString("BTN_" & Results(i).ToString.ToUpper), .DialogResult = Results(i), _
                .Size = New Size(75, 23), .Location = New Point(ClientSize.Width - 87 * (Results.Length - i), 96)}
            Controls.Add(btn)
            If i = 0 Then AcceptButton = btn
        Next
    End Sub
End Class

''' <summary>Asks whether to download the free upgrade found by Check for Updates.</summary>
Public Class FreeDownload
    Inherits PromptForm

    Public Sub New()
        MyBase.New(String.Format(textRes.GetString("MSG_FREE_UPGRADE"), Application.ProductName), DialogResult.Yes, DialogResult.No)
    End Sub
End Class

''' <summary>Asks whether to restart now to install the downloaded upgrade.</summary>
Public Class RestartNow
    Inherits PromptForm

    Public Sub New()
        MyBase.New(String.Format(textRes.GetString("MSG_RESTART_NOW"), Application.ProductName), DialogResult.Yes, DialogResult.No)
    End Sub
End Class

''' <summary>Tells how to let the iPod be used as a disk, so the program can find it.</summary>
Public Class EnableDiskUse
    Inherits PromptForm

    Public Sub New()
        MyBase.New(String.Format(textRes.GetString("MSG_ENABLE_DISK_USE"), Application.ProductName), DialogResult.OK)
    End Sub
End Class
