Imports System.ComponentModel.Design

''' <summary>
''' Caption label on the left, multi-line text box on the right; the designer sizes it through
''' CustomWidth and CustomHeight instead of Width, Height and Size.
''' </summary>
Public Class UclLblMultiLineTextBox
    Implements IDesignerFilter

    Public Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()

        'Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

#Region "new properties"
    <System.ComponentModel.NotifyParentProperty(True), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Custom"), _
    System.ComponentModel.Description("Sets the Width of the UserControl ")> _
    Public Property CustomWidth() As Integer

        Get
            Return Me.Width
        End Get
        Set(ByVal Value As Integer)
            ' Forwards to Width, so setting it raises Resize and re-lays out the children.
            Me.Width = Value
        End Set
    End Property
    <System.ComponentModel.NotifyParentProperty(True), _
    System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Custom"), _
    System.ComponentModel.Description("Sets the Height of the UserControl ")> _
    Public Property CustomHeight() As Integer

        Get
            Return Me.Height
        End Get
        Set(ByVal Value As Integer)
            Me.Height = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Custom"), _
    System.ComponentModel.Description("Sets the Text of the Label in the UserControl ")> _
    Public Property CustomLabelText() As String

        Get
            Return lbl.Text
        End Get
        Set(ByVal Value As String)
            Me.lbl.Text = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True), _
    System.ComponentModel.Category("Custom"), _
    System.ComponentModel.Description("Sets  the Text of the TextBox in the UserControl")> _
    Public Property CustomTextBoxText() As String

        Get
            Return Me.TxtBox.Text
        End Get
        Set(ByVal Value As String)
            Me.TxtBox.Text = Value
        End Set
    End Property
#End Region

#Region "methods"
    Public Sub PreFilterProperties(ByVal properties As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PreFilterProperties
        ' IDictionary.Add throws if the key already exists, so a second call on the same
        ' dictionary fails.
        properties.Add("Custom Width", Me.CustomWidth)
        properties.Add("Custom Height", Me.CustomHeight)
    End Sub
    Public Sub PostFilterProperties(ByVal properties As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PostFilterProperties
        ' Hides the built-in size entries from the designer; Remove on a missing key does nothing.
        properties.Remove("Height")
        properties.Remove("Width")
        properties.Remove("Size")
    End Sub
    ''' <summary>
    ''' Attributes and events pass through unchanged.
    ''' </summary>
    Public Sub PostFilterAttributes(ByVal attributes As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PostFilterAttributes
    End Sub
    Public Sub PostFilterEvents(ByVal events As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PostFilterEvents
    End Sub
    Public Sub PreFilterAttributes(ByVal attributes As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PreFilterAttributes
    End Sub
    Public Sub PreFilterEvents(ByVal events As System.Collections.IDictionary) Implements System.ComponentModel.Design.IDesignerFilter.PreFilterEvents
    End Sub
#End Region

    Private Sub UclLblMultiLineTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Leaves a 4 px margin above and below: a control 48 px high gives children 40 px high at
        ' y = 4.
        Me.Lbl.Height = Me.Height - 8
        Me.TxtBox.Height = Me.Height - 8
        Me.Lbl.Location = New System.Drawing.Point(0, 4)
        ' Only heights follow the control; the text box keeps its width and starts 4 px right of
        ' the label (56 px wide label gives x = 60).
        Me.TxtBox.Location = New System.Drawing.Point(Me.lbl.Width + 4, 4)
    End Sub
End Class
