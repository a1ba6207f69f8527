' A stand-in for System.Data.OleDb.OleDbConnection with the Jet OLE DB text driver
' (Microsoft.Jet.OLEDB.4.0, Extended Properties "text"): Jet is a Windows database engine that
' can't be had here and Mono's System.Data throws "OleDb is not implemented". Only what 009's
' Form1 calls.
Namespace System.Data.OleDb

    Public Class OleDbConnection

        ' A SELECT without FROM reads no text file in the Data Source folder, so the connection
        ' string names nothing to be read and there is nothing to open or close.
        Public Sub New(connectionString As String)
        End Sub

        Public Sub Open()
        End Sub

        Public Sub Close()
        End Sub

    End Class

End Namespace
