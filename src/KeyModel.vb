''' <summary>
''' A holder for two strings, Name and SigDate, exposed as plain read-write properties with no
''' checks. The Serializable attribute lets binary serialization persist its fields.
''' </summary>
<Serializable()> _
Public Class KeyModel

#Region "Members"
    Private _Name As String
    Private _SigDate As String
#End Region

#Region "Properties"
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property

    Public Property SigDate() As String
        Get
            Return _SigDate
        End Get
        Set(ByVal value As String)
            _SigDate = value
        End Set
    End Property
#End Region


End Class
