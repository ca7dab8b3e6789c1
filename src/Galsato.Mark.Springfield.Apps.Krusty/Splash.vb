Imports System.Globalization
Imports System.Resources
Imports System.Reflection

Public Class Splash
    Inherits Form
    ''' <summary>
    ''' The resource base name comes from this type's namespace, so AppText must share that
    ''' namespace in the executing assembly.
    ''' </summary>
    Private textRes As New ResourceManager(Me.GetType.Namespace + ".AppText", System.Reflection.Assembly.GetExecutingAssembly())

    Public Sub New()

        ' The Me.InitializeComponent call is required for Windows Forms designer support.
        Me.InitializeComponent()

        ' Add initialization code after calling Me.InitializeComponent.
        AfterInitialize()

    End Sub

    Private Sub AfterInitialize()
        ' Set up the dialog text at runtime according to the current language.
        Me.Text = String.Format(CultureInfo.CurrentCulture, textRes.GetString("SPL_CAPTION"), Application.ProductName)
        lblProductName.Text = Application.ProductName
        lblVersion.Text = String.Format(CultureInfo.CurrentCulture, textRes.GetString("SPL_VERSION"), Application.ProductVersion)

        Dim ctAssembly As [Assembly] = [Assembly].GetExecutingAssembly()

        Dim copyrightAttribute As AssemblyCopyrightAttribute = _
         Attribute.GetCustomAttribute(ctAssembly, GetType(AssemblyCopyrightAttribute)) ' Custom Attribute  
        lblCopyright.Text = String.Format(CultureInfo.CurrentCulture, textRes.GetString("SPL_COPYRIGHT"), copyrightAttribute.Copyright.ToString)

        ' Show registration string
        If AppMain.IsRegistered Then
            lblRegistration.Text = ""
        ElseIf AppMain.IsTrial Then
            lblRegistration.Text = textRes.GetString("SPL_TRIAL")
        ElseIf AppMain.IsBeta Then
            lblRegistration.Text = textRes.GetString("SPL_BETA")
        Else
            lblRegistration.Text = textRes.GetString("SPL_NOT_REG")
        End If
        picIcon.Visible = True
        picBackupPlus.Visible = False
    End Sub

    Public Property Message() As String
        Set(ByVal Value As String)
            Me.lblMessage.Text = Value
            ' Refresh repaints synchronously, so the text appears even while the calling thread is
            ' busy and not pumping messages.
            Me.lblMessage.Refresh()
            Me.Refresh()

        End Set
        Get
            Return Me.lblMessage.Text
        End Get
    End Property

End Class
