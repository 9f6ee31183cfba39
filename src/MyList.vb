' Pairs a display name with an integer value. ToString returns the name, so a list control shows
' Name while ItemData carries the number.
Option Strict On
Option Explicit On

Public Class MyList

    Private strName As String
    Private intID As Integer

    ''' <summary>
    ''' With no arguments the item starts with an empty name and 0.
    ''' </summary>
    Public Sub New()

        strName = ""
        intID = 0

    End Sub

    Public Sub New(ByVal [Name] As String, ByVal ID As Integer)

        strName = [Name]
        intID = ID

    End Sub


    Public Property [Name]() As String

        Get

            Return strName

        End Get
        Set(ByVal Value As String)

            strName = Value

        End Set

    End Property

    Public Property ItemData() As Integer

        Get

            Return intID

        End Get
        Set(ByVal Value As Integer)

            intID = Value

        End Set

    End Property

    Public Overrides Function ToString() As String

        Return strName

    End Function

End Class
