Namespace Global.Galsato.Mark.Springfield.CustomControls

    ''' <summary>
    ''' A DataGrid that can keep the selection to one row (AllowMutliSelect False) and can stretch
    ''' its last column over the width left by the others (ResizeLastColumn).
    ''' </summary>
    Public Class DataGridEx
        Inherits System.Windows.Forms.DataGrid

        Private p_AllowMutliSelect As Boolean = True
        Private p_ResizeLastColumn As Boolean = False

        <System.ComponentModel.Category("Behavior"), System.ComponentModel.DefaultValue(True)> Public Property AllowMutliSelect() As Boolean
            Get
                Return p_AllowMutliSelect
            End Get
            Set(ByVal Value As Boolean)
                p_AllowMutliSelect = Value
            End Set
        End Property

        <System.ComponentModel.Category("Layout"), System.ComponentModel.DefaultValue(False)> Public Property ResizeLastColumn() As Boolean
            Get
                Return p_ResizeLastColumn
            End Get
            Set(ByVal Value As Boolean)
                p_ResizeLastColumn = Value
                SizeLastColumn()
            End Set
        End Property

        ''' <summary>
        ''' With multi-select off, a click on a row leaves that row alone selected.
        ''' </summary>
        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If Not p_AllowMutliSelect Then
                Dim hit As HitTestInfo = HitTest(e.X, e.Y)
                If hit.Type = HitTestType.Cell OrElse hit.Type = HitTestType.RowHeader Then
                    Dim cm As CurrencyManager = TryCast(BindingContext(DataSource, DataMember), CurrencyManager)
                    If cm IsNot Nothing Then
                        For i As Integer = 0 To cm.Count - 1
                            If i <> hit.Row Then UnSelect(i)
                        Next
                    End If
                    [Select](hit.Row)
                End If
            End If
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            SizeLastColumn()
        End Sub

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            MyBase.OnDataSourceChanged(e)
            SizeLastColumn()
        End Sub

        ''' <summary>
        ''' Gives the last column of the table style in use the grid's width less the other
        ''' columns, the row headers and a shown vertical scroll bar.
        ''' </summary>
        Private Sub SizeLastColumn()
            If Not p_ResizeLastColumn OrElse TableStyles.Count = 0 Then Return
            Dim ts As DataGridTableStyle = TableStyles(0)
            If DataSource IsNot Nothing AndAlso BindingContext IsNot Nothing Then
                Dim cm As CurrencyManager = TryCast(BindingContext(DataSource, DataMember), CurrencyManager)
                Dim list As System.ComponentModel.ITypedList = If(cm Is Nothing, Nothing, TryCast(cm.List, System.ComponentModel.ITypedList))
                If list IsNot Nothing AndAlso TableStyles.Contains(list.GetListName(Nothing)) Then ts = TableStyles(list.GetListName(Nothing))
            End If
            Dim cols As GridColumnStylesCollection = ts.GridColumnStyles
            If cols.Count = 0 Then Return
            Dim width As Integer = ClientSize.Width - 2
            If ts.RowHeadersVisible Then width -= ts.RowHeaderWidth
            If VertScrollBar.Visible Then width -= VertScrollBar.Width
            For i As Integer = 0 To cols.Count - 2
                width -= cols(i).Width
            Next
            If width > 0 Then cols(cols.Count - 1).Width = width
        End Sub

    End Class

End Namespace
