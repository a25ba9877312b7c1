''' <summary>
''' Analysis > Market Value Charts: the market value of the entity's assets day by day over a chosen
''' period, for all assets (cash included) or one asset class. Values are counted as on the home
''' screen's chart: each held asset at its latest revaluation, financial assets times the units
''' held, derivatives only when taken.
''' </summary>
Public Class FrmMarketValue

    Private Sub FrmMarketValue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbAssetClass.Items.Clear()
        cmbAssetClass.Items.Add("-- All --")
        Dim arClasses As New ArrayList(GlobalValues.CurrentEntity.AssetClassCollection.Items)
        arClasses.Sort()
        For Each objClass As AssetClass In arClasses
            If Not objClass.Undefined Then cmbAssetClass.Items.Add(objClass)
        Next
        cmbAssetClass.SelectedIndex = 0

        dctStart.DateValue = Today.AddDays(-365)
        dctEnd.DateValue = Today
        DrawChart()
    End Sub

    Private Sub btnDraw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDraw.Click
        If dctStart.DateValue = Date.MinValue OrElse dctEnd.DateValue = Date.MinValue Then
            MessageBox.Show("Please enter both a start and an end date.", "No date entered", MessageBoxButtons.OK, MessageBoxIcon.Error)
        ElseIf dctStart.DateValue >= dctEnd.DateValue Then
            MessageBox.Show("The start date must be before the end date.", "Invalid date sequence", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            DrawChart()
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub DrawChart()
        Me.Cursor = Cursors.WaitCursor
        Dim arrValues As ArrayList = GetMarketValues(TryCast(cmbAssetClass.SelectedItem, AssetClass), dctStart.DateValue.Date, dctEnd.DateValue.Date)
        If arrValues.Count > 0 Then
            chtMarketValue.DataSource = New DravoTec.WinForms.DataProviders.ListProvider(arrValues.ToArray())
            chtMarketValue.Visible = True
        Else
            chtMarketValue.Data.Clear()
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' One DatePoint per day from start to end with the total value of the assets (of the class,
    ''' when one is given) that are not sold on that day. Days on which no asset has a value are left
    ''' out.
    ''' </summary>
    Public Shared Function GetMarketValues(ByVal argAssetClass As AssetClass, ByVal argStart As Date, ByVal argEnd As Date) As ArrayList
        Dim arrValues As New ArrayList
        Dim dteDay As Date = argStart
        While dteDay <= argEnd
            Dim decTotal As Decimal = 0
            Dim blnValued As Boolean = False
            For Each itrAsset As Asset In GlobalValues.CurrentEntity.AssetCollection.Items
                If argAssetClass IsNot Nothing AndAlso Not itrAsset.AssetClassNumber.Equals(argAssetClass.Number) Then Continue For
                If TypeOf itrAsset Is Cash Then
                    decTotal += itrAsset.GetValueOn(dteDay).NewValue
                    blnValued = True
                ElseIf itrAsset.Status(dteDay) <> AssetStatus.Sold Then
                    If TypeOf itrAsset Is FinancialDerivative AndAlso CType(itrAsset, FinancialDerivative).DerivativeAction <> DerivativeAction.Take Then Continue For
                    Dim objRevaluation As Revaluation = itrAsset.RevaluationCollection.GetRevaluation(dteDay)
                    If objRevaluation IsNot Nothing Then
                        If TypeOf itrAsset Is FinancialBase Then
                            decTotal += objRevaluation.NewValue * CType(itrAsset, FinancialBase).NumberOfUnitsOwned(dteDay)
                        Else
                            decTotal += objRevaluation.NewValue
                        End If
                        blnValued = True
                    End If
                End If
            Next
            If blnValued Then
                Dim datPoint As New DatePoint
                datPoint.Date = dteDay
                datPoint.Value = decTotal
                arrValues.Add(datPoint)
            End If
            dteDay = dteDay.AddDays(1)
        End While
        Return arrValues
    End Function

End Class
