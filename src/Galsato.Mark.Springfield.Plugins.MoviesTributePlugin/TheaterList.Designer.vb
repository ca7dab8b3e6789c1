Partial Class TheaterList
    Inherits System.Windows.Forms.Form

    ' Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents colLocation As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnUncheckAll As System.Windows.Forms.Button
    Friend WithEvents btnCheckAll As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lvwItems As System.Windows.Forms.ListView
    Friend WithEvents colSelect As System.Windows.Forms.ColumnHeader
    Friend WithEvents colId As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTheaterName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label

    ' Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Windows Form Designer
    ' It can be modified using the Windows Form Designer.  
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TheaterList))
        Me.btnUncheckAll = New System.Windows.Forms.Button()
        Me.btnCheckAll = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.lvwItems = New System.Windows.Forms.ListView()
        Me.colSelect = New System.Windows.Forms.ColumnHeader()
        Me.colId = New System.Windows.Forms.ColumnHeader()
        Me.colTheaterName = New System.Windows.Forms.ColumnHeader()
        Me.colLocation = New System.Windows.Forms.ColumnHeader()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnUncheckAll
        '
        resources.ApplyResources(Me.btnUncheckAll, "btnUncheckAll")
        Me.btnUncheckAll.Name = "btnUncheckAll"
        '
        'btnCheckAll
        '
        resources.ApplyResources(Me.btnCheckAll, "btnCheckAll")
        Me.btnCheckAll.Name = "btnCheckAll"
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.Name = "btnCancel"
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        '
        'lvwItems
        '
        resources.ApplyResources(Me.lvwItems, "lvwItems")
        Me.lvwItems.CheckBoxes = True
        Me.lvwItems.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colSelect, Me.colId, Me.colTheaterName, Me.colLocation})
        Me.lvwItems.FullRowSelect = True
        Me.lvwItems.HideSelection = False
        Me.lvwItems.MultiSelect = False
        Me.lvwItems.Name = "lvwItems"
        Me.lvwItems.UseCompatibleStateImageBehavior = False
        Me.lvwItems.View = System.Windows.Forms.View.Details
        '
        'colSelect
        '
        resources.ApplyResources(Me.colSelect, "colSelect")
        '
        'colId
        '
        resources.ApplyResources(Me.colId, "colId")
        '
        'colTheaterName
        '
        resources.ApplyResources(Me.colTheaterName, "colTheaterName")
        '
        'colLocation
        '
        resources.ApplyResources(Me.colLocation, "colLocation")
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TheaterList
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lvwItems)
        Me.Controls.Add(Me.btnUncheckAll)
        Me.Controls.Add(Me.btnCheckAll)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TheaterList"
        Me.ShowInTaskbar = False
        Me.ResumeLayout(False)

    End Sub

End Class
