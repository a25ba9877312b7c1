' Declares the state, properties and designer-created controls of a Windows Forms window that
' works on PhysicalAsset objects, with a tree view of items and buttons to add, remove, save and
' cancel. Callers pass values in through the properties. Heading sets the visible title and also
' gathers an asset name from it. AssetClassNumber, FormState and SelectedNode only store values
' for the rest of the class to read. The constructor builds the controls before anything else uses
' them, and Dispose releases the component container.
#Region "Imports"

Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
#End Region

Partial Public Class FrmAddManagePhysicalStandard
    Inherits System.Windows.Forms.Form

#Region "Variables"

    Private enuMode As FormMode
    Private strAssetClassNumber As String
    Private StrAssetname As String
    ''' <summary>
    ''' The current asset and a second, temporary PhysicalAsset reference, both kept in fields for
    ''' the form's lifetime.
    ''' </summary>
    Private ClassVariableobjCurrentAsset As PhysicalAsset
    Private ClassVariableObjTempCurrentAsset As PhysicalAsset

    Friend WithEvents _FrmBusinessCardPicker As FrmBusinessCardPicker

    Private BoolTenantInCommonPickedFlag As Boolean

    Friend WithEvents grpRevaluations As System.Windows.Forms.GroupBox
    Friend WithEvents txtRevalHistory As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel

    Private boolobjCurrentAssetUsedFlag As Boolean
    Private StrFormState As String
    Private NdSelectedNode As TreeNode
#End Region

    Public Property SelectedNode() As TreeNode
        Get
            Return NdSelectedNode
        End Get
        Set(ByVal Value As TreeNode)
            NdSelectedNode = Value
        End Set
    End Property


    Public Property FormState() As String
        Get
            Return StrFormState
        End Get
        Set(ByVal Value As String)
            StrFormState = Value
        End Set
    End Property

    Public Property Heading() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            Dim i As Integer = 0
            ' Splits on every hyphen and appends each segment after the first to StrAssetname,
            ' dropping the hyphens; for "Add - Pump-A" the segments are "Add ", " Pump" and "A",
            ' so " PumpA" is added to whatever StrAssetname already holds.
            For Each sName As String In Value.Split("-".ToCharArray)
                If i >= 1 Then
                    StrAssetname &= sName
                End If
                i += 1
            Next
            ' The label keeps the full, unsplit value, which is what the getter returns.
            Label1.Text = Value
        End Set
    End Property
    Public Property AssetClassNumber() As String
        Get
            Return strAssetClassNumber
        End Get
        Set(ByVal Value As String)
            strAssetClassNumber = Value
        End Set
    End Property

#Region "Constructor Code"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Runs after InitializeComponent so the controls reached through Me already exist.
        Utilities.SetToLocal(Me)

        'Add any initialization after the InitializeComponent() call

    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' CODEGEN: This procedure is required by the Windows Form Designer
        ' Do not modify it using the code editor.
        If disposing Then
            ' components stays Nothing when the designer created no container-owned components,
            ' hence the check.
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' The base Form disposal runs whether disposing is True or False.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#End Region

#Region " Windows Form Designer generated code "

    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents grpMain As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trvItems As System.Windows.Forms.TreeView
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnAddNew As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents _TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabMain As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents _LblImp As System.Windows.Forms.Label
    Friend WithEvents _RBttnImpYes As System.Windows.Forms.RadioButton

#End Region

End Class
