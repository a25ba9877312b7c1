''' <summary>
''' Abstract base for capital gains calculators, declaring public Decimal summation functions for
''' total, taxable and non-taxable gain, and for tax liability.
''' </summary>
<Serializable()> Public MustInherit Class CapitalGainsCalculator


#Region "Summation Methods - can be called automatically by derived classes"
  Public Function GetTotalGainAmount() As Decimal

  End Function

  Public Function GetTaxableGainAmount() As Decimal

  End Function

  Public Function GetNonTaxableGainAmount() As Decimal

  End Function

  Public Function GetTaxLiability() As Decimal

  End Function

#End Region

End Class
