' RandomNumber wraps a clock-seeded System.Random. regcheck uses it to keep a use counter in the
' first row of table reg, stored as 45 characters. Each character is built as 200 plus a value
' from 1 to 26. Only the third character carries meaning: its code minus 200 is the number of uses
' left, and 26 means no limit. checkusage reads that count, lowers it and writes back fresh random
' filler around it. regcode writes the no-limit value.
Option Explicit On
Imports System.Math
Imports System.Data.OleDb
Public Class RandomNumber
    Private objRandom As System.Random
    Public Sub New()
        ' Taking Ticks Mod Int32.MaxValue keeps the seed inside Integer range, so CInt does not
        ' overflow.
        objRandom = New System.Random(CInt(DateTime.Now.Ticks Mod Int32.MaxValue))
    End Sub
    Public Function GRN(Optional ByVal Low As Integer = 1, Optional ByVal High As Integer = 100) As Integer
        ' Returns a random number between Low and High
        Low = Min(Low, High)
        ' Next excludes its upper bound, so High + 1 lets High itself be returned; GRN(1, 26)
        ' gives 1 to 26. If Low exceeds High, Low becomes High and the result is always High.
        GRN = objRandom.Next(Low, High + 1)
    End Function
End Class
Public Class regcheck
    Private rn As New RandomNumber
    Private strCS As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=Doctor.mdb;"


    Public Function checkusage() As Boolean
        Dim rand As Integer
        Dim cntr As Integer
        Dim cmty, cmty1 As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim cb As OleDbCommandBuilder
        Dim date1 As DateTime
        Dim date2 As DateTime
        Dim number As TimeSpan
        Dim cn As New OleDbConnection(strCS)
        Dim Rdr As OleDbDataReader
        Dim SQLstring As String = "SELECT * FROM reg"
        Dim num As Integer
        Dim str, str1, str2 As String
        Dim asceight As Integer
        cn.Open()
        cmty = New OleDbCommand(SQLstring, cn)
        Rdr = cmty.ExecuteReader()
        Rdr.Read()
        ' Only the first column of the first row is read.
        str = Rdr.GetString(0)
        str1 = str
        cn.Close()
        ' Mid is 1-based, so this takes the third character, the count position.
        str2 = Mid(str, 3, 1)
        asceight = Asc(str2) - 200
        ' For example, a character code of 226 gives 26 and returns True without using up a count.
        If asceight = 26 Then
            Return True
        End If
        If asceight = 0 Then
            MsgBox("Number of uses expired")
            Return False
        End If
        MsgBox(asceight & " uses left")
        ' For example, code 205 shows "5 uses left" and stores 4; once 0 is stored, the next call
        ' refuses.
        asceight -= 1
        str = ""
        'first 2
        For cntr = 1 To 2
            rand = rn.GRN(1, 26)
            str &= Chr(200 + rand)
        Next
        'numuses
        str &= Chr(200 + asceight)
        'next 42
        For cntr = 4 To 45
            rand = rn.GRN(1, 26)
            str &= Chr(200 + rand)
        Next
        Dim cn2 As New OleDbConnection(strCS)
        cn2.Open()
        Dim SQLupdate As String
        ' Matching on the old value rewrites only the row just read.
        SQLupdate = "UPDATE [reg] SET [Time1]=? WHERE Time1 = ?"
        cmty1 = New OleDbCommand(SQLupdate, cn2)
        cmty1.Parameters.AddWithValue("@Time1", str)
        cmty1.Parameters.AddWithValue("@OldTime1", str1)
        Dim cnt As Integer = cmty1.ExecuteNonQuery()
        cn2.Close()
        Return True
    End Function
    Public Sub regcode()
        Dim rand As Integer
        Dim cntr As Integer
        Dim cmty, cmty1 As OleDbCommand
        Dim da As OleDbDataAdapter
        Dim dt As DataTable
        Dim cb As OleDbCommandBuilder
        Dim date1 As DateTime
        Dim date2 As DateTime
        Dim number As TimeSpan
        Dim cn As New OleDbConnection(strCS)
        Dim Rdr As OleDbDataReader
        Dim SQLstring As String = "SELECT * FROM reg"
        Dim num As Integer
        Dim str, str1 As String
        cn.Open()
        cmty = New OleDbCommand(SQLstring, cn)
        Rdr = cmty.ExecuteReader()
        Rdr.Read()
        str = Rdr.GetString(0)
        str1 = str
        cn.Close()
        str = ""
        'first 2
        For cntr = 1 To 2
            rand = rn.GRN(1, 26)
            str &= Chr(200 + rand)
        Next
        'numuses
        str &= Chr(226)
        'next 42
        For cntr = 4 To 45
            rand = rn.GRN(1, 26)
            str &= Chr(200 + rand)
        Next
        Dim cn2 As New OleDbConnection(strCS)
        cn2.Open()
        Dim SQLupdate As String
        SQLupdate = "UPDATE [reg] SET [Time1]=? WHERE Time1 = ?"
        cmty1 = New OleDbCommand(SQLupdate, cn2)
        cmty1.Parameters.AddWithValue("@Time1", str)
        cmty1.Parameters.AddWithValue("@OldTime1", str1)
        Dim cnt As Integer = cmty1.ExecuteNonQuery()
        cn2.Close()
    End Sub

End Class
