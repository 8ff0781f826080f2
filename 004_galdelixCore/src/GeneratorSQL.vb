Imports galdelix.Core.INIT

''' <summary>
''' This class has no members; it is only a named type in galdelix.Core.
''' </summary>
Public Class GeneratorSQL

End Class
