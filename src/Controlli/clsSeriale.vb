Imports System.IO.Ports

Namespace Global.Controlli

    ''' <summary>
    ''' The serial port the wizard talks through. A transfer that finds the port closed reopens it
    ''' with the settings of the last Serial_Open.
    ''' </summary>
    Public Class clsSeriale
        Private porta As SerialPort

        Public Sub Serial_Open(ByVal port As String, ByVal baud As Integer, ByVal parity As Parity, ByVal dataBits As Integer,
                               ByVal stopBits As StopBits, ByVal timeout As Integer, ByVal handshake As Handshake)
            Serial_Close()
            porta = New SerialPort(port, baud, parity, dataBits, stopBits)
            porta.Handshake = handshake
            porta.ReadTimeout = timeout
            porta.WriteTimeout = timeout
            porta.Open()
        End Sub

        Public Sub Serial_Close()
            If Serial_isOpen() Then porta.Close()
        End Sub

        Public Function Serial_isOpen() As Boolean
            Return porta IsNot Nothing AndAlso porta.IsOpen
        End Function

        Public Function Get_Serial() As String()
            Return SerialPort.GetPortNames()
        End Function

        ''' <summary>
        ''' The open port for a transfer, reopened first when it was closed.
        ''' </summary>
        Public Function Serial_Port() As SerialPort
            If Not porta.IsOpen Then porta.Open()
            Return porta
        End Function
    End Class

End Namespace
