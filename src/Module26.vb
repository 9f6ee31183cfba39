' Reports whether any open form of the application has caption text exactly equal to CapName,
' stopping at the first match.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic

Module Module26

    Public Function IsLoad(ByRef CapName As String) As Boolean

        IsLoad = False
        Dim i As Short


        For i = 0 To CShort(My.Application.OpenForms.Count - 1)
            If My.Application.OpenForms.Item(i).Text = CapName Then
                IsLoad = True
                Exit For
            End If
        Next

    End Function

End Module
