''' <summary>
''' Holds a group name and its cost, both kept as plain strings without parsing or checks. The
''' constructor sets both values through the properties, and each property only reads or writes its
''' backing field.
''' </summary>
Public Class GroupsMoney
    Private _GroupName As String = ""
    Private _Cost As String = ""

    Public Property GroupName() As String
        Get
            Return _GroupName
        End Get
        Set(ByVal value As String)
            _GroupName = value
        End Set
    End Property

    Public Property Cost() As String
        Get
            Return _Cost
        End Get
        Set(ByVal value As String)
            _Cost = value
        End Set
    End Property

    Public Sub New(ByVal GroupName_ As String, ByVal Cost_ As String)
        GroupName = GroupName_
        Cost = Cost_
    End Sub
End Class
