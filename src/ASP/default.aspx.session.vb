Namespace ASP
    ' ASP.NET gives the page class that it compiles from markup with session state on this interface, so
    ' that the page's Session is there.
    Partial Public Class admin_default_aspx
        Implements System.Web.SessionState.IRequiresSessionState
    End Class
End Namespace
