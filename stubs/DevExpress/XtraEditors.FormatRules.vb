' Stand-in for the conditional-format rules of DevExpress.XtraEditors (not to be had here): rules
' are kept as set (condition, values, expression, appearance); the stand-in grid does not paint them.
Namespace DevExpress.XtraEditors

    Public Enum FormatCondition
        None = 0
        Equal = 1
        NotEqual = 2
        Between = 3
        NotBetween = 4
        Less = 5
        Greater = 6
        GreaterOrEqual = 7
        LessOrEqual = 8
        Expression = 9
    End Enum

    Public MustInherit Class FormatConditionRuleBase
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
    End Class

    Public Class FormatConditionRuleValue
        Inherits FormatConditionRuleBase
        Public Property Condition As FormatCondition
        Public Property Value1 As Object
        Public Property Value2 As Object
        Public Property Expression As String = ""
    End Class

    Public Class FormatConditionRuleExpression
        Inherits FormatConditionRuleBase
        Public Property Expression As String = ""
    End Class

End Namespace
