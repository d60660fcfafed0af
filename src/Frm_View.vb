''' <summary>
''' Declares a class that has no members, fields or behavior here.
''' </summary>
Class Frm_View

End Class
