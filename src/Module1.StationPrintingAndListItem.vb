' Extends the partial EstacionT class with more per-station settings, all held as strings, and
' defines ListItem, which pairs a stored value with display text. Option Compare Text makes string
' comparisons in this file ignore case.
Option Compare Text
Imports System.Drawing.Printing
Imports Newtonsoft.Json.Linq
Imports System.Security.Cryptography
Imports MelmeTec.SatWS
Imports System
Partial Module Module1

    Partial Public Class EstacionT
        Public Property CajaActual As String
        Public Property cantinvalimp As String
        Public Property cantguiamesonpedidoalimp As String
        Public Property cantcajaalimp As String
        ''' <summary>
        ''' Limits such as maxitemsfac and maxmontofac are kept as strings, so a numeric check must
        ''' parse them first, since comparing them as text would put "10" before "9".
        ''' </summary>
        Public Property maxitemsfac As String
        Public Property maxmontofac As String
        Public Property txVenta As String
        Public Property PrinterType As String

    End Class

    Public Class ListItem
        Private m_value As String
        Private m_text As String

        Public Property Value As String
            Get
                Return m_value
            End Get
            Set(value As String)
                m_value = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return m_text
            End Get
            Set(value As String)
                m_text = value
            End Set
        End Property

        ''' <summary>
        ''' Stores both arguments exactly as given, with no checks, so Nothing is accepted for
        ''' either one.
        ''' </summary>
        Public Sub New(value As String, text As String)
            m_value = value
            m_text = text
        End Sub
    End Class

End Module
