''' <summary>
''' Declares a class that has no fields, methods or other members.
''' </summary>
Friend Class clsEBookForms

End Class
