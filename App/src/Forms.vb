Option Strict Off

Imports Microsoft.VisualBasic
Imports Microsoft.Win32
Imports System
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports Microsoft.Practices.EnterpriseLibrary.Common
Imports System.Security
Imports System.Security.Cryptography
Imports System.CodeDom.Compiler
Imports SharePriceService
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports System.Math


#Region "Public Enumerators"

''' <summary>
''' Members take their values by position, from GeneralLogEntry = 0 to DebugLogEntry = 4, so
''' inserting a member renumbers every one after it.
''' </summary>
<CLSCompliant(True)> _
Public Enum LogEntryType As Integer
    GeneralLogEntry
    ExceptionLogEntry
    PerformanceLogEntry
    SecurityLogEntry
    DebugLogEntry
End Enum

''' <summary>
''' Declared As Integer, so a priority casts directly to a number; Low = 1 and High = 5 bound the
''' named range.
''' </summary>
<CLSCompliant(True)> _
Public Enum LogPriority As Integer
    ''' <summary>
    ''' The gaps leave 2 and 4 unnamed. Compare priorities numerically rather than by exact match.
    ''' </summary>
    Low = 1
    Medium = 3
    High = 5
End Enum

#End Region
