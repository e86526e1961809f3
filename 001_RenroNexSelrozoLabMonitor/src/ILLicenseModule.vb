''' <summary>
''' Declares an empty class visible only within its assembly, with no members.
''' </summary>
Friend Class ILLicenseModule
End Class
