''' <summary>
''' Declares a public class that has no members, so instances hold no state.
''' </summary>
Public Class PageOperator
End Class
