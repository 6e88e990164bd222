' Stand-in for the licence server (http://notify.example/x/activate.aspx) that the settings dialog
' posts registrations to. It refuses every registration: the dialog takes a reply that does not start
' with "00" as a refusal and shows the text after the first two characters.

Module LicenceServer

    Public Function Activate(ByVal postData As String) As String
        Dim form = System.Web.HttpUtility.ParseQueryString(postData)
        Console.WriteLine("registration refused: KEY=" & form("KEY") & " FNAME=" & form("FNAME") & " LNAME=" & form("LNAME") & " COMPUTER=" & form("COMPUTER"))
        Return "01The registration key " & form("KEY") & " is not valid. Registration refused."
    End Function

End Module
