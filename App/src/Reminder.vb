' A Reminder pairs a date with the business card it concerns. The constructor passes "REM" to the
' base constructor and stores both values, which the two properties then read or replace.
Option Explicit On

<Serializable()> Public Class Reminder
	Inherits ManageInvestObjectBase
#Region " Reminder Constructor "
	Public Sub New(ByVal argDate As Date, ByVal argCard As BusinessCard)
		MyBase.New("REM")
		dteReminder = argDate
		objBusinessCard = argCard
	End Sub


#End Region

#Region " Declarations "
	Private dteReminder As Date
	Private objBusinessCard As BusinessCard

#End Region

#Region " Public Properties "
	Public Property ReminderDate() As Date
		Get
			Return dteReminder
		End Get
		Set(ByVal Value As Date)
			dteReminder = Value
		End Set
	End Property

	Public Property BusinessCard() As BusinessCard
		Get
			Return objBusinessCard
		End Get
		Set(ByVal Value As BusinessCard)
			objBusinessCard = Value
		End Set
	End Property
#End Region

End Class
