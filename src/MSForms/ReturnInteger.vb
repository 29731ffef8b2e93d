' Declares ReturnInteger in the MSForms namespace as a class with no members.
Namespace MSForms
Class ReturnInteger

End Class
End Namespace
