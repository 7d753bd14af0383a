' Defines the XML shape the form reads: a person root with name, age and sex child elements and
' weight as an attribute on the root. Each property only stores into and returns its backing
' field.
Imports System.Xml
Imports System.Xml.Serialization

<XmlRoot("person")> Public Class Person
    Private _name As String
    Private _age As Integer
    Private _sex As Gender
    Private _weight As Integer

    <XmlElement("name")> Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

    <XmlElement("age")> Public Property Age() As Integer
        Get
            Return _age
        End Get
        Set(ByVal Value As Integer)
            _age = Value
        End Set
    End Property

    <XmlElement("sex")> Public Property Sex() As Gender
        Get
            Return _sex
        End Get
        Set(ByVal Value As Gender)
            _sex = Value
        End Set
    End Property

    ''' <summary>
    ''' Weight is read from an attribute, so a weight child element is ignored and Weight stays
    ''' zero.
    ''' </summary>
    <XmlAttribute("weight")> Public Property Weight() As Integer
        Get
            Return _weight
        End Get
        Set(ByVal Value As Integer)
            _weight = Value
        End Set
    End Property
End Class
