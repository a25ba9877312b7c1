''' <summary>
''' Holds the points of one chart as X/Y pairs, plus a strike price, a break-even value and
''' suggested axis bounds that are only stored here. AddValues records a point by appending X and Y
''' to two parallel lists and also writing them into an X-keyed Hashtable. GetY reads both the table
''' and the X list, so the two must stay in step. The constructor starts every collection empty and
''' every number at zero. Being Serializable, the whole object, lists and table included, can go
''' through .NET serialization.
''' </summary>
<Serializable()> _
Public Class ChartValues

#Region "Member Variables"

    Private decStrikePrice As Decimal
    Private decBreakEven As Decimal

    ''' <summary>
    ''' Parallel to colYValues: the X at index i was added with the Y at index i, in insertion
    ''' order, with duplicates kept.
    ''' </summary>
    Private colXValues As ArrayList
    Private colYValues As ArrayList

    ''' <summary>
    ''' These four bounds are stored only, and nothing in this class derives or checks them.
    ''' </summary>
    Private decSuggestedYMin As Decimal
    Private decSuggestedYMax As Decimal
    Private decSuggestedXMin As Decimal
    Private decSuggestedXMax As Decimal

    ''' <summary>
    ''' Maps each X to the Y most recently added for it, and GetY needs a key here for every X held
    ''' in colXValues.
    ''' </summary>
    Private hshXKeyYValue As Hashtable

#End Region

    Public Property StrikePrice() As Decimal
        Get
            Return Me.decStrikePrice
        End Get
        Set(ByVal Value As Decimal)
            Me.decStrikePrice = Value
        End Set
    End Property

    Public Property BreakEven() As Decimal
        Get
            Return Me.decBreakEven
        End Get
        Set(ByVal Value As Decimal)
            Me.decBreakEven = Value
        End Set
    End Property

    Public Property XValues() As ArrayList
        Get
            Return Me.colXValues
        End Get
        Set(ByVal Value As ArrayList)
            Me.colXValues = Value
        End Set
    End Property

    Public Property YValues() As ArrayList
        Get
            Return Me.colYValues
        End Get
        Set(ByVal Value As ArrayList)
            Me.colYValues = Value
        End Set
    End Property

    Public Property SuggestedYMin() As Decimal
        Get
            Return Me.decSuggestedYMin
        End Get
        Set(ByVal Value As Decimal)
            Me.decSuggestedYMin = Value
        End Set
    End Property

    Public Property SuggestedYMax() As Decimal
        Get
            Return Me.decSuggestedYMax
        End Get
        Set(ByVal Value As Decimal)
            Me.decSuggestedYMax = Value
        End Set
    End Property

    Public Property SuggestedXMin() As Decimal
        Get
            Return Me.decSuggestedXMin
        End Get
        Set(ByVal Value As Decimal)
            Me.decSuggestedXMin = Value
        End Set
    End Property

    Public Property SuggestedXMax() As Decimal
        Get
            Return Me.decSuggestedXMax
        End Get
        Set(ByVal Value As Decimal)
            Me.decSuggestedXMax = Value
        End Set
    End Property

    Public Property Table() As Hashtable
        Get
            Return Me.hshXKeyYValue
        End Get
        Set(ByVal Value As Hashtable)
            Me.hshXKeyYValue = Value
        End Set
    End Property

    Public Sub AddValues(ByVal argX As Decimal, ByVal argY As Decimal)

        Me.XValues.Add(argX)
        Me.YValues.Add(argY)

        ' A repeated X overwrites the table entry while the lists keep both points, so
        ' AddValues(10, 1) then AddValues(10, 3) leaves two 10s in XValues but Table(10) = 3.
        If Not Me.Table.ContainsKey(argX) Then
            Me.Table.Add(argX, argY)
        Else
            Me.Table(argX) = argY
        End If

    End Sub

    ''' <summary>
    ''' An X that is stored returns its Y directly. Any other X is read by straight-line
    ''' interpolation between the nearest stored X below it and above it. For example, with (10, 0)
    ''' and (20, 5), X = 14 gives slope 0.5 and Y = 0.5 * 4 + 0 = 2. An X outside the stored range
    ''' returns the Y of the nearest end. At least one point must be stored, because the sorted
    ''' list is indexed at 0.
    ''' </summary>
    ReadOnly Property GetY(ByVal argX As Decimal) As Decimal
        Get
            If Me.Table.ContainsKey(argX) Then
                Return CDec(Me.Table(argX))
            Else

                ' Works on a sorted copy so that callers reading XValues still see insertion
                ' order.
                Dim colSortedXValues As New ArrayList(CType(Me.colXValues.Clone, ArrayList))
                colSortedXValues.Sort()

                Dim decXmin, decXmax As Decimal

                If argX > CDec(colSortedXValues(0)) Then

                    Dim i As Integer = 0
                    ' Stops at the first sorted X not below argX, which leaves decXmin as the
                    ' largest stored X under argX; the Count check ends the walk when argX is
                    ' above every stored X.
                    While i < colSortedXValues.Count AndAlso argX > CDec(colSortedXValues(i))
                        decXmin = colSortedXValues(i)
                        i += 1
                    End While
                Else
                    decXmin = colSortedXValues(0)
                End If

                If argX < CDec(colSortedXValues(colSortedXValues.Count - 1)) Then
                    Dim i As Integer = colSortedXValues.Count - 1
                    ' Walks down from the top, which leaves decXmax as the smallest stored X above
                    ' argX.
                    While i >= 0 AndAlso argX < CDec(colSortedXValues(i))
                        decXmax = colSortedXValues(i)
                        i -= 1
                    End While
                Else
                    decXmax = colSortedXValues(colSortedXValues.Count - 1)
                End If

                Dim decYmin As Decimal = Me.Table(decXmin)
                Dim decYmax As Decimal = Me.Table(decXmax)


                ' Equal bounds happen only when argX lies outside the stored range, because both
                ' loops then settle on the same end point; returning here avoids a division by
                ' zero.
                If decXmax = decXmin Then
                    Return decYmin
                End If
                Dim decSlope As Decimal = (decYmax - decYmin) / (decXmax - decXmin)
                Dim decDistanceFromMin As Decimal = argX - decXmin
                Dim decYActual As Decimal = decSlope * decDistanceFromMin + decYmin

                Return decYActual

            End If
        End Get
    End Property

    Private ObjTransactionLock As Object = New Object

    ''' <summary>
    ''' Creates empty collections so AddValues and GetY can run at once; they rely on XValues,
    ''' YValues and Table not being set to Nothing afterwards.
    ''' </summary>
    Public Sub New()
        Me.BreakEven = 0
        Me.StrikePrice = 0
        Me.XValues = New ArrayList
        Me.YValues = New ArrayList
        Me.SuggestedXMax = 0
        Me.SuggestedXMin = 0
        Me.SuggestedYMax = 0
        Me.SuggestedYMin = 0
        Me.Table = New Hashtable
    End Sub

End Class
