' A single node of the four-level classification, identified by its Number string and tied to its
' parent only through ParentNumber. It carries the PlannedPercentage that GICSCollection reads,
' updates and sums. It formats itself for display as number, name and level, and sorts by Number,
' so codes starting "10" come before those starting "15".
Option Strict On
Option Explicit On 
Imports System

<Serializable()> Public Class GICSUnit
    Inherits ManageInvestObjectBase
    Implements IComparable

#Region " Members "

    Private enuType As GICSUnitType
    Private strName As String
    Private strNumber As String
    Private strDescription As String
    Private strPlannedPercentage As Decimal
    Private strParentNumber As String

    Private ObjTransactionLock As New Object

#End Region

#Region " Properties "

    Public Property PlannedPercentage() As Decimal
        Get
            Return strPlannedPercentage
        End Get
        Set(ByVal Value As Decimal)
            strPlannedPercentage = Value
        End Set
    End Property

    Public Property Type() As GICSUnitType
        Get
            Try
                Return enuType
            Catch
            End Try
        End Get
        Set(ByVal Value As GICSUnitType)
            Try
                enuType = Value
            Catch
            End Try
        End Set
    End Property

    Public Property Name() As String
        Get
            Return strName
        End Get
        Set(ByVal Value As String)
            strName = Value
        End Set
    End Property

    Public Property Number() As String
        Get
            Return strNumber
        End Get
        Set(ByVal Value As String)
            strNumber = Value
        End Set
    End Property

    Public Property ParentNumber() As String
        Get
            Return strParentNumber
        End Get
        Set(ByVal Value As String)
            strParentNumber = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return strDescription
        End Get
        Set(ByVal Value As String)
            strDescription = Value
        End Set
    End Property

    ''' <summary>
    ''' Produces, for example, "1010 - Widgets (Industry Group)". For a Type outside the four levels
    ''' the label is empty and the text ends in a trailing space.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim strType As String = ""
        Select Case Type
            Case GICSUnitType.Sector
                strType = "(Sector)"
            Case GICSUnitType.IndustryGroup
                strType = "(Industry Group)"
            Case GICSUnitType.Industry
                strType = "(Industry)"
            Case GICSUnitType.SubIndustry
                strType = "(Sub-Industry)"
        End Select
        Return Number & " - " & Name & " " & strType
    End Function

#End Region

    ''' <summary>
    ''' Parent number and description default to empty strings, so a top-level unit has a
    ''' ParentNumber of "" rather than Nothing.
    ''' </summary>
    Public Sub New(ByVal argType As GICSUnitType, ByVal argNumber As String, ByVal argName As String, Optional ByVal argParentNumber As String = "", Optional ByVal argDescription As String = "")
        MyBase.New("GIC")

        Name = argName
        Number = argNumber
        ParentNumber = argParentNumber
        Description = argDescription
        Try : Type = argType : Catch : End Try
    End Sub

    ''' <summary>
    ''' Compares Number strings with the culture-aware String.CompareTo. An argument that is not a
    ''' GICSUnit throws InvalidCastException, and a Nothing Number on this unit throws
    ''' NullReferenceException.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Return Number.CompareTo(CType(obj, GICSUnit).Number)

    End Function
End Class
