' Keeps a flat list of GICSUnit records at four levels (sector, industry group, industry,
' sub-industry), linked only through each unit's Number and ParentNumber strings, and looks them
' up by level and number. Each lookup is a linear scan of the base class's Items that returns the
' first match and skips units whose Number is Nothing. Planned percentages are changed through
' Update and summed per parent by GetChildrensPlannedPercentage, and Depth reports the deepest
' level holding a positive value. The base class is built with the prefix "GIC", the same prefix
' each GICSUnit passes to its own base.
Option Strict On
Option Explicit On 
Imports System
Imports System.Collections

<Serializable()> Public Class GICSCollection
    Inherits ManageInvestCollectionBase

#Region " Members "

    Private ObjTransactionLock As New Object

#End Region

    Public Sub New()
        MyBase.New("GIC")
    End Sub

#Region " GICS "

    <System.ComponentModel.Description("The purpose of this property is to denote the depth of the GICSUnIts Tree till where the non zero percentage values are present.")> _
    Public ReadOnly Property Depth() As GICSUnitType
        Get
            ' Starts at the enum value 0, which is what comes back when no unit has a positive
            ' planned percentage.
            Dim UnitDepth As GICSUnitType = CType(0, GICSUnitType)
            ' The four passes run from the shallowest level to the deepest, so a later pass
            ' overwrites an earlier one and the deepest level with any positive value wins,
            ' whatever the order of Items. For example, a sector at 30 and an industry at 10 give
            ' Industry, while a sub-industry at 0 is ignored.
            For Each Unit As GICSUnit In Items
                If Unit.Type = GICSUnitType.Sector AndAlso Unit.PlannedPercentage > 0 Then
                    UnitDepth = GICSUnitType.Sector
                End If
            Next
            For Each Unit As GICSUnit In Items
                If Unit.Type = GICSUnitType.IndustryGroup AndAlso Unit.PlannedPercentage > 0 Then
                    UnitDepth = GICSUnitType.IndustryGroup
                End If
            Next
            For Each Unit As GICSUnit In Items
                If Unit.Type = GICSUnitType.Industry AndAlso Unit.PlannedPercentage > 0 Then
                    UnitDepth = GICSUnitType.Industry
                End If
            Next
            For Each Unit As GICSUnit In Items
                If Unit.Type = GICSUnitType.SubIndustry AndAlso Unit.PlannedPercentage > 0 Then
                    UnitDepth = GICSUnitType.SubIndustry
                End If
            Next
            Return UnitDepth

        End Get
    End Property

    ''' <summary>
    ''' Matches only sectors, using String.Equals, which is an ordinal and case-sensitive
    ''' comparison, and a Nothing argument matches no unit. The Contains and Get pairs for the other
    ''' three levels below follow the same pattern.
    ''' </summary>
    Public Function ContainsSector(ByVal argSectorNumber As String) As Boolean
        For Each Sector As GICSUnit In Items
            If Not Sector.Number Is Nothing Then
                If Sector.Type = GICSUnitType.Sector AndAlso Sector.Number.Equals(argSectorNumber) Then Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns the first sector with the given number, or Nothing when none matches, so callers
    ''' must check the result before using it.
    ''' </summary>
    Public Function GetSector(ByVal argSectorNumber As String) As GICSUnit
        For Each Sector As GICSUnit In Items
            If Not Sector.Number Is Nothing Then
                If Sector.Type = GICSUnitType.Sector AndAlso Sector.Number.Equals(argSectorNumber) Then Return Sector
            End If
        Next
        Return Nothing
    End Function

    Public Function ContainsIndustryGroup(ByVal argIndustryGroupNumber As String) As Boolean
        For Each IndustryGroup As GICSUnit In Items
            If Not IndustryGroup.Number Is Nothing Then
                If IndustryGroup.Type = GICSUnitType.IndustryGroup AndAlso IndustryGroup.Number.Equals(argIndustryGroupNumber) Then Return True
            End If
        Next
        Return False
    End Function

    Public Function GetIndustryGroup(ByVal argIndustryGroupNumber As String) As GICSUnit
        For Each IndustryGroup As GICSUnit In Items
            If Not IndustryGroup.Number Is Nothing Then
                If IndustryGroup.Type = GICSUnitType.IndustryGroup AndAlso IndustryGroup.Number.Equals(argIndustryGroupNumber) Then Return IndustryGroup
            End If
        Next
        Return Nothing
    End Function

    Public Function ContainsIndustry(ByVal argIndustryNumber As String) As Boolean
        For Each Industry As GICSUnit In Items
            If Not Industry.Number Is Nothing Then
                If Industry.Type = GICSUnitType.Industry AndAlso Industry.Number.Equals(argIndustryNumber) Then Return True
            End If
        Next
        Return False
    End Function

    Public Function GetIndustry(ByVal argIndustryNumber As String) As GICSUnit
        For Each Industry As GICSUnit In Items
            If Not Industry.Number Is Nothing Then
                If Industry.Type = GICSUnitType.Industry AndAlso Industry.Number.Equals(argIndustryNumber) Then Return Industry
            End If
        Next
        Return Nothing
    End Function

    Public Function ContainsSubIndustry(ByVal argSubIndustryNumber As String) As Boolean
        For Each SubIndustry As GICSUnit In Items
            If Not SubIndustry.Number Is Nothing Then
                If SubIndustry.Type = GICSUnitType.SubIndustry AndAlso SubIndustry.Number.Equals(argSubIndustryNumber) Then Return True
            End If
        Next
        Return False
    End Function

    Public Function GetSubIndustry(ByVal argSubIndustryNumber As String) As GICSUnit
        For Each SubIndustry As GICSUnit In Items
            If Not SubIndustry.Number Is Nothing Then
                If SubIndustry.Type = GICSUnitType.SubIndustry AndAlso SubIndustry.Number.Equals(argSubIndustryNumber) Then Return SubIndustry
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Builds a new list holding only the units of the given level, in Items order. It is empty,
    ''' not Nothing, when no unit matches.
    ''' </summary>
    Public Function GetAll(ByVal argType As GICSUnitType) As ArrayList
        Dim AllUnits As New ArrayList
        For Each Unit As GICSUnit In Items
            If Unit.Type = argType Then AllUnits.Add(Unit)
        Next
        Return AllUnits
    End Function

    ''' <summary>
    ''' Returns Items as it comes, unfiltered, without building a new list here.
    ''' </summary>
    Public Function GetAll() As ArrayList
        GetAll = Items
    End Function

    ''' <summary>
    ''' Ignores the level, so if units of different levels share a number, the first one in Items is
    ''' returned.
    ''' </summary>
    Public Function GetByNumber(ByVal argNumber As String) As GICSUnit
        For Each Unit As GICSUnit In Items
            If Not Unit.Number Is Nothing AndAlso Unit.Number.Equals(argNumber) Then Return Unit
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Sets the planned percentage on the first unit whose number matches and returns True. When no
    ''' unit matches it returns False and changes nothing. The percentage is not range-checked.
    ''' </summary>
    Public Overloads Function Update(ByVal argUnitNumber As String, ByVal ArgUnitPlannedPercentage As Decimal) As Boolean
        For Each Unit As GICSUnit In Items
            If Not Unit.Number Is Nothing AndAlso Unit.Number.Equals(argUnitNumber) Then
                Unit.PlannedPercentage = ArgUnitPlannedPercentage
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Returns False without calling the base class when no unit has the number, and otherwise
    ''' returns the base Update result. The object passed in is itself modified before being handed
    ''' on.
    ''' </summary>
    Public Overloads Function Update(ByVal argUnitNumber As String, ByVal obj As GICSUnit) As Boolean
        For Each Unit As GICSUnit In Items
            If Not Unit.Number Is Nothing AndAlso Unit.Number.Equals(argUnitNumber) Then
                ' Items is a copy, so the replacement takes the unit's ID and its place in the table.
                obj.IdNo = Unit.IdNo
                obj.Prefix = Unit.Prefix
                Return MyBase.Update(obj)
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Sums only direct children, meaning units whose ParentNumber equals this unit's Number;
    ''' grandchildren are not counted. For example, a sector "10" with industry groups "1010" at 20
    ''' and "1020" at 15 gives 35, and a unit with no children gives 0.
    ''' </summary>
    Public Function GetChildrensPlannedPercentage(ByVal unit As GICSUnit) As Decimal
        Dim returnPercentage As Decimal = 0
        For Each ChildUnit As GICSUnit In Items
            ' The VB = operator treats Nothing as an empty string. A unit whose Number is Nothing
            ' would therefore collect every unit whose ParentNumber is empty, which is the
            ' GICSUnit constructor's default when no parent is given.
            If unit.Number = ChildUnit.ParentNumber Then returnPercentage += ChildUnit.PlannedPercentage
        Next
        Return returnPercentage
    End Function

#End Region

End Class
