''' <summary>
''' One line of the income and expense analysis: a type heading (level 1), an account heading
''' (level 2) or an item (level 3) with its amount. The three labels overlap at growing indents;
''' the caller brings the one it fills to the front.
''' </summary>
Public Class AnalysisDisplayLine

End Class
