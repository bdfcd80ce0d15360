Option Strict Off
Option Explicit On

Imports System.Xml.Serialization

' Data types of the rozhraniCRPDPH proxy: what getStatusNespolehlivyPlatce sends and returns.
Namespace wsCrpDph

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Partial Public Class StatusType
        <XmlAttribute(DataType:="date")> Public Property odpovedGenerovana As Date
        <XmlAttribute> Public Property statusCode As Integer
        <XmlAttribute> Public Property statusText As String
    End Class

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Partial Public Class InformaceOPlatciType
        <XmlArrayItem("ucet", IsNullable:=False)> Public Property zverejneneUcty As ZverejnenyUcetType()
        <XmlAttribute> Public Property dic As String
        <XmlAttribute> Public Property nespolehlivyPlatce As NespolehlivyPlatceType
        <XmlAttribute(DataType:="date")> Public Property datumZverejneniNespolehlivosti As Date
        <XmlIgnore> Public Property datumZverejneniNespolehlivostiSpecified As Boolean
        <XmlAttribute> Public Property cisloFu As String
    End Class

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Public Enum NespolehlivyPlatceType
        NE
        ANO
        NENALEZEN
    End Enum

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Partial Public Class ZverejnenyUcetType
        <XmlElement("nestandardniUcet", GetType(NestandardniUcetType)),
         XmlElement("standardniUcet", GetType(StandardniUcetType))> Public Property Item As Object
        <XmlAttribute(DataType:="date")> Public Property datumZverejneni As Date
        <XmlAttribute(DataType:="date")> Public Property datumZverejneniUkonceni As Date
        <XmlIgnore> Public Property datumZverejneniUkonceniSpecified As Boolean
    End Class

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Partial Public Class StandardniUcetType
        <XmlAttribute> Public Property predcisli As String
        <XmlAttribute> Public Property cislo As String
        <XmlAttribute> Public Property kodBanky As String
    End Class

    '''<remarks/>
    <XmlType([Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>
    Partial Public Class NestandardniUcetType
        <XmlAttribute> Public Property cislo As String
    End Class

    '''<remarks/>
    Public Delegate Sub getStatusNespolehlivyPlatceCompletedEventHandler(ByVal sender As Object, ByVal e As getStatusNespolehlivyPlatceCompletedEventArgs)

    '''<remarks/>
    Partial Public Class getStatusNespolehlivyPlatceCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        Private results() As Object

        Friend Sub New(ByVal results() As Object, ByVal exception As Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub

        Public ReadOnly Property Result() As StatusType
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(0), StatusType)
            End Get
        End Property

        Public ReadOnly Property statusPlatceDPH() As InformaceOPlatciType()
            Get
                Me.RaiseExceptionIfNecessary()
                Return CType(Me.results(1), InformaceOPlatciType())
            End Get
        End Property
    End Class

End Namespace
