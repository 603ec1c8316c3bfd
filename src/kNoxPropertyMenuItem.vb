' Extends a menu item with two strings, Data and Title, so each click handler can read the value
' to copy, browse to or look up directly from the sender.
Option Strict On
Option Explicit On 

Imports System.Windows.Forms

Public Class kNoxPropertyMenuItem
    Inherits MenuItem
    Private _data As String
    Private _title As String
    Public Sub New()
    End Sub
    Public Property Data() As String
        Get
            Return _data
        End Get
        Set(ByVal value As String)
            _data = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property
End Class
