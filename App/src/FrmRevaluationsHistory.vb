' Shows one asset's revaluation history as a stacked list of rows. The asset comes through the
' second constructor, and the Load handler turns each revaluation into a small row control holding
' its date and new value. Rows are placed 27 pixels apart in the panel, and every second one is
' shaded.
Option Strict On
Option Explicit On 
Public Class FrmRevaluationsHistory

    'Class variables 
    Private ObjCurrentAsset As PhysicalAsset = Nothing
    
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal ArgsPhysicalAsset As PhysicalAsset)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Load reads this asset's revaluations and short name.
        ObjCurrentAsset = ArgsPhysicalAsset

    End Sub

#End Region

#Region " Control Events "

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub FrmRevaluationsHistory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'PRECONDITIONS: This form can only be used with a valid ObjCurrentAsset object

        If ObjCurrentAsset.RevaluationCollection Is Nothing = False Then

            Dim ObjRevaluation As Revaluation
            Dim ObjRevUserControl As RevaluationUserControl
            Dim pnt As Point
            ' Clearing first keeps these rows from stacking on top of any earlier rows.
            Me.PnlRevaluations.Controls.Clear()
            Dim YDisplacement As Integer = 0
            Dim i As Integer = 1

            For Each ObjRevaluation In ObjCurrentAsset.RevaluationCollection.GetAll.Values

                'create a new Revaluation usercontrol
                ObjRevUserControl = New RevaluationUserControl
                ObjRevUserControl.LbLDate.Text = "On: " & Utilities.FormatDateAsString(ObjRevaluation.RevaluationDate)
                ObjRevUserControl.LblAmount.Text = "Revalued To: " & Utilities.FormatAsLocalCurrency(ObjRevaluation.NewValue, 2)

                'load the created usercontrol
                pnt = New Point(2, YDisplacement)
                ObjRevUserControl.Location = pnt

                ' i starts at 1, so the second, fourth and later even rows get the lighter shade;
                ' the second row sits at Y 27.
                If i Mod 2 = 0 Then
                    ObjRevUserControl.BackColor = System.Drawing.SystemColors.ControlLight
                End If

                Me.PnlRevaluations.Controls.Add(ObjRevUserControl)
                YDisplacement = YDisplacement + 27
                i = i + 1

            Next

            Me._LblAssetName.Text = ObjCurrentAsset.ShortName
            ' i ends one past the row count: three revaluations leave i at 4 and show "3 records".
            Me._lblNoOfRecords.Text = CStr(i - 1) & " records"

        End If

    End Sub
#End Region

End Class
