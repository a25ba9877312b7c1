Public Class uclPortfolioReturnSummaryLine

    ' this class will hold the AssetIDs and AssetPercentages after it is initialized
    Private colAssetIDs As ArrayList
    Private hshAssetPercentages As Hashtable

    ' special getter/setter for AssetIDs and AssetPercentages
    Public Property AssetIDs() As ArrayList
        Get
            Return Me.colAssetIDs
        End Get
        Set(ByVal Value As ArrayList)
            Me.colAssetIDs = Value
        End Set
    End Property
    Public Property AssetPercentages() As Hashtable
        Get
            Return Me.hshAssetPercentages
        End Get
        Set(ByVal Value As Hashtable)
            Me.hshAssetPercentages = Value
        End Set
    End Property

    Private Sub lnkViewTWRCalculations_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkViewTWRCalculations.LinkClicked
        ' Opens a new non-modal details window on every click, passing the caller-set Tag and the
        ' return text as displayed, which is "n/a" until set.
        Dim frmForm As New FrmTWRInfo(Me.Tag, Me.lblTrueTWR.Text, Me.colAssetIDs, Me.AssetPercentages)
        frmForm.Show()
    End Sub

    ''' <summary>
    ''' Keeps the caller's references as given; Nothing is accepted and reaches the details window.
    ''' </summary>
    Public Sub New(ByVal argAssetIDs As ArrayList, ByVal argAssetPercentages As Hashtable)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' store the asset ids and percentages out to a persistent variable
        Me.colAssetIDs = argAssetIDs
        Me.hshAssetPercentages = argAssetPercentages
    End Sub

End Class
