Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Resources

Public Class About
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Resolves localized strings from the AppText resource set embedded in this assembly,
    ''' following the thread UI culture that AppMain.Main sets.
    ''' </summary>
    Dim textRes As New ResourceManager("Galsato.Mark.Springfield.Apps.Krusty.AppText", System.Reflection.Assembly.GetExecutingAssembly())

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        AfterInitialize()
    End Sub

#End Region

    Private Sub AfterInitialize()
        ' The designer text is a format string whose {0} placeholder receives the product name,
        ' and the link area is then widened to cover the whole resulting text.
        lnkWeb.Text = String.Format(lnkWeb.Text, Application.ProductName)
        lnkWeb.LinkArea = New LinkArea(0, lnkWeb.Text.Length)

        Me.Text = textRes.GetString("TXT_ABOUT_TITLE") + " " + Application.ProductName

        lblProductName.Text = Application.ProductName
        lblVersion.Text = textRes.GetString("TXT_VERSION") + " " + Application.ProductVersion

        Dim objAttr As Reflection.AssemblyCopyrightAttribute
        objAttr = Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyCopyrightAttribute))
        lblCopyright.Text = String.Format(textRes.GetString("TXT_COPYRIGHT"), objAttr.Copyright.ToString)

        Dim descAttr As Reflection.AssemblyDescriptionAttribute
        descAttr = Attribute.GetCustomAttribute(System.Reflection.Assembly.GetExecutingAssembly(), GetType(System.Reflection.AssemblyDescriptionAttribute))
        lblDescription.Text = descAttr.Description.ToString

        ' Checked in priority order: a registered key wins, then a beta build, and only otherwise
        ' is the trial state shown.
        If AppMain.IsRegistered Then
            lblRegistration.Text = "Registered"
        ElseIf AppMain.IsBeta Then
            lblRegistration.Text = "Beta - expires on " + AppMain.BetaExpirationDate.ToLongDateString
        Else
            lblRegistration.Text = "Not Registered"
            If AppMain.IsTrial Then
                lblRegistration.Text += " - Trial period"
            Else
                lblRegistration.Text += " - Trial expired - please register"
            End If
        End If

        piciGadget.Visible = True
        picBackupPlus.Visible = False
    End Sub

    Private Sub lnkWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkWeb.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.gadgetvendor.example")
        Catch ex As Exception
            'Failed to open a browser
            MessageBox.Show(ex.Message, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
