' Copies kind, position, size and identity fields from a text, line or picture record into a dtF
' group record. The dx and dy fields differ by source.
Option Strict Off
Option Explicit On

Module Module6
    Public Sub GrupAddT(ByRef txt As txdt, ByRef grup As dtF)
        On Error Resume Next
        grup.kind = txt.kind
        grup.Wx = txt.Wx
        grup.x = txt.Left_X
        grup.y = txt.Top

        grup.id = txt.id
        ' For text records, dx and dy hold the absolute position, not an offset from Grp.
        grup.dx = txt.Left_X
        grup.dy = txt.Top
        grup.wid = txt.Width
        grup.Hei = txt.Height
        grup.Ft = txt.Ft
        grup.no = txt.no
    End Sub

    Public Sub GrupAddL(ByRef Lin As lndt, ByRef grup As dtF)

        On Error Resume Next
        grup.kind = Lin.kind
        grup.Wx = Lin.Wx
        grup.x = Lin.Left_X
        grup.y = Lin.Top

        grup.id = CShort(Lin.id)
        ' For lines and pictures, dx and dy are Grp's position minus the item's: Grp.LEFT 100 and
        ' Left_X 40 give dx 60.
        grup.dx = Grp.LEFT - Lin.Left_X
        grup.dy = Grp.Top - Lin.Top

        grup.wid = Lin.Width
        grup.Hei = Lin.Height
        ' A DBNull LNo is stored as "".
        grup.LNo = CStr(IIf(IsDBNull(Lin.LNo), "", Lin.LNo))
        grup.SNo = Lin.SNo
        grup.Ft = Lin.Ft
        grup.no = Lin.no

    End Sub
    Public Sub GrupAddP(ByRef picdt As pcdt, ByRef grup As dtF)

        On Error Resume Next

        grup.kind = picdt.kind
        grup.Wx = picdt.Wx
        grup.x = picdt.Left_X
        grup.y = picdt.Top

        grup.id = picdt.id
        grup.dx = Grp.LEFT - picdt.Left_X
        grup.dy = Grp.Top - picdt.Top
        grup.wid = picdt.Width
        grup.Hei = picdt.Height

    End Sub
End Module
