''' <summary>
''' The entity's choices of news and offers shown on the home screens' web page (FrmSettings). It
''' is saved with the entity.
''' </summary>
<Serializable()> Public Class WebPreferences

    Private blnElsaRexNews As Boolean
    Private blnElsaRexSpecialOffer As Boolean
    Private blnAffiliateNews As Boolean
    Private blnAffiliateSpecialOffer As Boolean

    Public Property ElsaRexNews() As Boolean
        Get
            Return blnElsaRexNews
        End Get
        Set(ByVal Value As Boolean)
            blnElsaRexNews = Value
        End Set
    End Property

    Public Property ElsaRexSpecialOffer() As Boolean
        Get
            Return blnElsaRexSpecialOffer
        End Get
        Set(ByVal Value As Boolean)
            blnElsaRexSpecialOffer = Value
        End Set
    End Property

    Public Property AffiliateNews() As Boolean
        Get
            Return blnAffiliateNews
        End Get
        Set(ByVal Value As Boolean)
            blnAffiliateNews = Value
        End Set
    End Property

    Public Property AffiliateSpecialOffer() As Boolean
        Get
            Return blnAffiliateSpecialOffer
        End Get
        Set(ByVal Value As Boolean)
            blnAffiliateSpecialOffer = Value
        End Set
    End Property

End Class
