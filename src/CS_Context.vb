''' <summary>State shared by the whole web application.</summary>
Public Class CS_Context

    ''' <summary>The application's own shared values, one set per application.</summary>
    Public Shared ReadOnly Application As Hashtable = Hashtable.Synchronized(New Hashtable())

End Class
