''' <summary>
''' This class inherits from the class AdWord for ads shown by Google.
''' </summary>
Public Class GoogleAdWord
    Inherits AdWord


End Class
