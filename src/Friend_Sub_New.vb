' Declares a class with no state whose only member is a public parameterless constructor.
Option Strict On
Option Explicit On

Public Class Friend_Sub_New
	'    ================================================================================
	'    Konstruktor
	'    ================================================================================
	Public Sub New()
	    ' With no Inherits clause, this runs the Object constructor.
	    MyBase.New()
    End Sub
End Class
