' Shows the program's license status and lets the user enter and register a license key.
' RefreshInfo sets the labels and buttons from the shared AppMain state: registered, trial with
' days, hours and runs left, or expired. The load handler and a successful registration both call
' it, so the form redraws whenever the AppMain flags change. Registration checks the masked key
' through SerialNumber, saves it under the product's License/Key setting and then updates AppMain.
Imports Galsato.Mark.Springfield.Libraries.LicenseLibrary
Imports System.Resources

Public Class License
    Private textRes As New ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly())
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
    End Sub

    Private Sub RefreshInfo()
        If (AppMain.IsRegistered) Then
            lblThankYou.Text = String.Format(textRes.GetString("REG_THANK_YOU"), Application.ProductName)
            lblMessage.Text = textRes.GetString("REG_MESSAGE")
            btnBuy.Visible = False
            btnRegister.Visible = False
            mtbLicenseKey.Text = ""
            mtbLicenseKey.ReadOnly = True
            ' The key is read back from the same product/License/Key setting that
            ' btnRegister_Click writes, and is shown only when it is not blank.
            Dim reg_key As String = GetSetting(Application.ProductName, "License", "Key", "")
            If (reg_key.Trim.Length > 0) Then
                mtbLicenseKey.Text = reg_key
            End If
            btnClose.Text = textRes.GetString("BTN_OK")
        Else
            ' Register stays disabled until the masked key is complete, at which point
            ' mtbLicenseKey_TextChanged enables it.
            btnRegister.Enabled = False

            lblThankYou.Text = String.Format(textRes.GetString("TRY_THANK_YOU"), Application.ProductName)
            If (AppMain.IsTrial) Then
                ' The trial ends TrialDays after TrialStartDate. Example: with 12 runs allowed and
                ' 14 counted, runsLeft is -2 and is clamped to 0 below.
                Dim trialEndsAt As DateTime = AppMain.TrialStartDate.AddDays(AppMain.TrialDays)
                Dim remainingTime As TimeSpan = trialEndsAt.Subtract(DateTime.Now)
                Dim runsLeft As Integer = AppMain.TrialUses - AppMain.TrialUsageCount
                If (runsLeft < 0) Then
                    runsLeft = 0
                End If
                ' Once the end date is a day or more past, the span is replaced by a zero span
                ' (the end date minus itself), so 0 days and 0 hours are shown.
                If (remainingTime.Days < 0) Then
                    remainingTime = trialEndsAt.Subtract(trialEndsAt)
                End If
                ' TRY_MESSAGE takes placeholders 0 to 4: newline, days, hours, product name and
                ' runs left.
                lblMessage.Text = _
                String.Format(textRes.GetString("TRY_MESSAGE"), _
                    New Object() {Environment.NewLine, remainingTime.Days.ToString, remainingTime.Hours.ToString, Application.ProductName, runsLeft})
                btnClose.Text = textRes.GetString("BTN_TRY")
            Else
                lblMessage.Text = String.Format(textRes.GetString("EXP_MESSAGE"), Environment.NewLine, Application.ProductName)

                btnClose.Text = textRes.GetString("BTN_OK")
            End If
        End If
    End Sub

    Private Sub License_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        piciGadget.Visible = True
        picBackupPlus.Visible = False
        RefreshInfo()
    End Sub

    Private Sub lnkWebsite_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWebsite.LinkClicked

        Try
            System.Diagnostics.Process.Start("http://www.vendor.example")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        Dim licKey As String = mtbLicenseKey.Text()
        Dim isValid As Boolean = False
        ' A key that validates against an empty id is refused with its own message. isValid stays
        ' False, so the failure message below is shown as well.
        If (SerialNumber.isValidLicenseKey("", licKey) = True) Then
            MessageBox.Show(String.Format(textRes.GetString("MSG_HACKED"), ControlChars.CrLf, Application.ProductName), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            isValid = SerialNumber.isValidLicenseKey(AppMain.LicenseId, licKey)
        End If
        If (isValid) Then
            SaveSetting(Application.ProductName, "License", "Key", licKey)
            MessageBox.Show(textRes.GetString("MSG_THANK_YOU"), textRes.GetString("REG_SUCCESSFUL_CAPTION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The flags are set before RefreshInfo so that it takes the registered branch, which
            ' hides Buy and Register and makes the key field read-only.
            AppMain.IsRegistered = True
            AppMain.IsTrial = False
            RefreshInfo()
        Else
            MessageBox.Show(textRes.GetString("MSG_REG_FAILED"), textRes.GetString("REG_FAILED_CAPTION"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub btnBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuy.Click
        Try
            System.Diagnostics.Process.Start("http://vendor.example/igadget.php")
        Catch ex As Exception
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub mtbLicenseKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLicenseKey.TextChanged
        ' MaskCompleted is true only once every required position in the mask is filled.
        btnRegister.Enabled = mtbLicenseKey.MaskCompleted
    End Sub
End Class
