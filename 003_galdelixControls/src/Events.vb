''' <summary>
''' Delegate signatures for the notification callbacks used across the controls.
''' </summary>
Public Delegate Sub Notify(ByVal s As Hashtable)
Public Delegate Sub NotifyServer(ByVal Message As String, ByVal Status As String, ByVal RegistrationKey As String)
