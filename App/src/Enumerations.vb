''' <summary>
''' Values are numbered from 0 in declaration order (Daily = 0 through Yearly = 4). Reordering or
''' inserting entries changes any stored or compared integer.
''' </summary>
Public Enum CompressionConstants
    Daily
    Weekly
    Fortnightly
    Monthly
    Yearly
End Enum

''' <summary>
''' Date Enumeration (Constant)
''' </summary>
Public Enum DateConstants
    ''' <summary>
    ''' Same numbering rule: Today = 0 through One_month_ago = 4.
    ''' </summary>
    Today
    Yesterday
    Three_days_ago
    Seven_days_ago
    One_month_ago
End Enum

''' <summary>
''' Represents the selected filter by the user.
''' </summary>
''' <remarks></remarks>
Public Enum FilterOptions
    ''' <summary>
    ''' Its a flag which determines that no filter is applied
    ''' </summary>
    ''' <remarks></remarks>
    No_Filter

    ''' <summary>
    ''' Its a flag which represents that the user wants to apply the asset classes filter
    ''' </summary>
    ''' <remarks></remarks>
    Asset_Classes

    ''' <summary>
    ''' Its a flag which represents that the user wants to apply the asset asset allocation category classes filter
    ''' </summary>
    ''' <remarks></remarks>
    Asset_Allocation_Categories

    ''' <summary>
    ''' Its a flag which represents that the user wants to apply the GICS sectors classes filter
    ''' </summary>
    ''' <remarks></remarks>
    GICS_Sectors

    ''' <summary>
    ''' Its a flag which represents that the user wants to apply the assets classes filter
    ''' </summary>
    ''' <remarks></remarks>
    Assets

    ''' <summary>
    ''' Undocumented entries continue the same numbering after Assets.
    ''' </summary>
    Investors

    Brokers

    Advisors

    Fund_Managers
End Enum
