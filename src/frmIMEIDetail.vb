Imports System.Data.OleDb

''' <summary>
''' The daily sent counts (`imeicount`) of a running channel's modem.
''' </summary>
Public Class frmIMEIDetail
    Inherits frmModemTool

    Public Sub New()
        MyBase.New("IMEI Count", "", "", "Show")
    End Sub

    ''' <summary>
    ''' Lists the imeicount rows for this modem's IMEI, one date, a tab and the count per line,
    ''' under an IMEI heading line. An IMEI with no rows gives only the heading.
    ''' </summary>
    Protected Overrides Function Act(ByVal channel As SMSClass, ByVal input As String) As String
        Dim s As String = "IMEI " & channel.IMEI & vbCrLf
        com = New OleDbCommand("select SentDate, SentCount from imeicount where IMEINo=?", con)
        com.Parameters.AddWithValue("@IMEINo", channel.IMEI)
        dr = com.ExecuteReader
        While dr.Read
            s &= dr(0).ToString & vbTab & dr(1).ToString & vbCrLf
        End While
        dr.Close()
        Return s
    End Function
End Class
