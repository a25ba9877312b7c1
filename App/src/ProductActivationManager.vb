Imports System.Math

Public Class ProductActivationManager

    ''' <summary>
    ''' Builds the code as three numbers written one after another with no separator, then one
    ''' character of the email address. Two parts come from Today, so the same inputs give a
    ''' different code on another day, and any check must regenerate it on the day it was issued.
    ''' </summary>
    Public Shared Function GenerateOverrideCode(ByVal ArgsStrUserID As String, ByVal ArgsStrEmailAddress As String, ByVal ArgsExpirationDate As Date) As String
        Dim NumbersMultiplier As Integer = 1

        Dim StrExpirationCode As String

        ' CInt throws on a user ID that is not a whole number within Integer range; the result is
        ' then widened to Long.
        Dim UserID As Long = CInt(ArgsStrUserID)

        Dim DecValue1 As Decimal
        Dim DecValue2 As Decimal
        Dim DecValue3 As Decimal

        Dim ActivationExpDate As Date = ArgsExpirationDate

        ' Day, month and year are summed before the multiply, so a day, month and year summing to
        ' 2011 give 2011*9+1 = 18100.
        DecValue1 = ((Today.Day + Today.Month) + Today.Year) * 9 + NumbersMultiplier
        ' Same formula on the expiry date, but offset by the user ID instead of the multiplier: a
        ' sum of 2011 with ID 42 gives 18141.
        DecValue2 = ((ActivationExpDate.Day + ActivationExpDate.Month) + ActivationExpDate.Year) * 9 + UserID
        DecValue3 = Today.Day * 3

        ' Substring(1, 1) takes the second character, so an address shorter than two characters
        ' throws ArgumentOutOfRangeException.
        StrExpirationCode = DecValue1.ToString + DecValue2.ToString + DecValue3.ToString + ArgsStrEmailAddress.Substring(1, 1)

        Return StrExpirationCode
    End Function

    ''' <summary>
    ''' Purpose: Activates the License Key
    ''' </summary>
    ''' <param name="ArgsUserId"></param>
    ''' <param name="ArgsActivationDate"></param>
    ''' <param name="ArgsExpiryDate"></param>
    ''' <returns>True if successful, False otherwise</returns>
    ''' <remarks></remarks>
    Public Shared Function Activate(ByVal ArgsUserId As String, _
                                    ByVal ArgsActivationDate As Date, _
                                    ByVal ArgsActivation_Level As MIActivationLevel, _
                                    ByVal ArgsExpiryDate As Date) As Boolean
        ' Each value is turned into text with the current culture, passed through encryptString
        ' and written under two subkeys, so the dates must be read back with the same culture. Any
        ' exception returns False, and writes made before it stay in place.
        Dim LBlnIsActivated As Boolean = False
        Try
            Dim objActivator As New Activator
            objActivator.UpdateSubKey("ManageInvest", "Activation_Date", objActivator.encryptString(ArgsActivationDate.ToString(Globalization.CultureInfo.CurrentCulture)))
            objActivator.UpdateSubKey("Microsoft\MIAdvanced", "Activation_Date", objActivator.encryptString(ArgsActivationDate.ToString(Globalization.CultureInfo.CurrentCulture)))

            objActivator.UpdateSubKey("ManageInvest", "Activation_Level", objActivator.encryptString(ArgsActivation_Level.ToString(Globalization.CultureInfo.CurrentCulture)))
            objActivator.UpdateSubKey("Microsoft\MIAdvanced", "Activation_Level", objActivator.encryptString(ArgsActivation_Level.ToString(Globalization.CultureInfo.CurrentCulture)))

            objActivator.UpdateSubKey("ManageInvest", "User_ID", objActivator.encryptString(ArgsUserId.ToString(Globalization.CultureInfo.CurrentCulture)))
            objActivator.UpdateSubKey("Microsoft\MIAdvanced", "User_ID", objActivator.encryptString(ArgsUserId.ToString(Globalization.CultureInfo.CurrentCulture)))

            objActivator.UpdateSubKey("ManageInvest", "Expiry_Date", objActivator.encryptString(ArgsExpiryDate.ToString(Globalization.CultureInfo.CurrentCulture)))
            objActivator.UpdateSubKey("Microsoft\MIAdvanced", "Expiry_Date", objActivator.encryptString(ArgsExpiryDate.ToString(Globalization.CultureInfo.CurrentCulture)))

            LBlnIsActivated = True
            Return LBlnIsActivated
        Catch ex As Exception
            Return LBlnIsActivated
        End Try

    End Function
End Class
