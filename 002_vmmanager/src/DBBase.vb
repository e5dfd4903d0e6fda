Imports System.Data.SqlClient
Public Class DBBase

    Protected _lastErrorMessage As String      ' Last error message
    Private sDbSource As String
    Protected Connected As Boolean = False
    Private _DBConnector As DBConnector


    Public Property TheDBConnector() As DBConnector
        Get
            ' The connector is created on first read, so reading TheDBConnector never gives
            ' Nothing. Setting Nothing makes the next read create a new one.
            If _DBConnector Is Nothing Then
                _DBConnector = New DBConnector()
            End If
            Return _DBConnector
        End Get
        Set(value As DBConnector)
            _DBConnector = value
        End Set
    End Property

    Public ReadOnly Property IsConnected() As Boolean
        '	*
        '	* Purpose      : Provide read only access to the protected Connection property.
        '	*


        Get
            Return Connected
        End Get
    End Property

    Public ReadOnly Property LastErrorMessage() As String
        '	*
        '	* Purpose      : Provide read only access to the protected ErrorMessage data.
        '	*

        Get
            Return _lastErrorMessage
        End Get
    End Property    ' End - ReadOnly Property LastError


    Public ReadOnly Property DbSource() As String
        '	*
        '	* Purpose      : Provide read only access to the protected dbsource variable.
        '	*

        Get
            Return sDbSource
        End Get
    End Property    ' End - ReadOnly Property DbSource

    ''' <summary>
    ''' Connect and Close only delegate to the connector. Connected is not changed here, so
    ''' IsConnected reflects only what derived classes set.
    ''' </summary>
    Public Sub Connect()
        '	*
        '	* Purpose      : Open the connection using the information provided.
        '	*
        TheDBConnector.Connect()
    End Sub

    Public Sub Close()
        '	*
        '	* Purpose      : Close the connection to the database.
        '	*
        TheDBConnector.Close()
    End Sub
End Class
