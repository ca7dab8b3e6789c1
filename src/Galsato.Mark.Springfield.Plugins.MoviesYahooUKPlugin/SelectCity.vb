' Dialog where the user picks one city from a list filled through AddCity, then closes with OK or
' Cancel; City reports the pick.
Option Strict On
Option Explicit On 

Public Class SelectCity

    Public Sub AddCity(ByVal City As String)

        cboCity.Items.Add(City)

    End Sub

    Public ReadOnly Property City() As String
        Get

            ' With no item selected, the index is -1 and an empty string is returned.
            If cboCity.SelectedIndex > -1 Then
                Return cboCity.Text
            Else
                Return ""
            End If

        End Get

    End Property

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Setting DialogResult before closing is what ShowDialog returns to the caller.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
