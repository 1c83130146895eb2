''' <summary>
''' Declares another class that has no fields, methods or other members.
''' </summary>
Friend Class clsEBookLemmas

End Class
