' Stand-in for the licence web services (see README): answers every call with a refusal.
Module Program
    Sub Main()
    End Sub
End Module
