''' <summary>
''' Chooses the parent asset of an improvement on FrmAddManagePhysicalStandard. Browse opens
''' FrmAssetPicker on the assets of CustomAssetClassNumber with CustomAssetStatus, leaving out the
''' asset whose ID is CustomAssettoExclude; the chosen asset goes into _Tbx.Tag and its short name
''' into _Tbx.Text. Reset clears both.
''' </summary>
Public Class AssetParentSelector

    Private strAssetClassNumber As String
    Private strAssetToExclude As String
    Private enuAssetStatus As AssetStatus = AssetStatus.Current

    Public Property CustomAssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' ID of the asset that may not be its own parent (the one being edited), or Nothing.
    ''' </summary>
    Public Property CustomAssettoExclude() As String
        Get
            Return strAssetToExclude
        End Get
        Set(ByVal Value As String)
            strAssetToExclude = Value
        End Set
    End Property

    Public Property CustomAssetStatus() As AssetStatus
        Get
            Return enuAssetStatus
        End Get
        Set(ByVal Value As AssetStatus)
            enuAssetStatus = Value
        End Set
    End Property

    Public Property CustomLabelText() As String
        Get
            Return _Lbl.Text
        End Get
        Set(ByVal Value As String)
            _Lbl.Text = Value
        End Set
    End Property

    Public Property CustomTextBoxText() As String
        Get
            Return _Tbx.Text
        End Get
        Set(ByVal Value As String)
            _Tbx.Text = Value
        End Set
    End Property

    Public Property CustomTextBoxToolTip() As String
        Get
            Return _ToolTip.GetToolTip(_Tbx)
        End Get
        Set(ByVal Value As String)
            _ToolTip.SetToolTip(_Tbx, Value)
        End Set
    End Property

    Public Property CustomTextBoxDisabled() As Boolean
        Get
            Return Not _Tbx.Enabled
        End Get
        Set(ByVal Value As Boolean)
            _Tbx.Enabled = Not Value
        End Set
    End Property

    Private Sub _LnkBrowse_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _LnkBrowse.LinkClicked
        Dim objExclude As Asset = Nothing
        If Not String.IsNullOrEmpty(strAssetToExclude) Then
            objExclude = CType(GlobalValues.CurrentEntity.AssetCollection.GetObjectById(strAssetToExclude), Asset)
        End If
        Dim ctlTarget As Control = _Tbx
        Dim frmPicker As New FrmAssetPicker(strAssetClassNumber, ctlTarget, objExclude, enuAssetStatus)
        frmPicker.ShowDialog()
    End Sub

    Private Sub _LnkReset_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles _LnkReset.LinkClicked
        _Tbx.Tag = Nothing
        _Tbx.Text = ""
    End Sub

End Class
