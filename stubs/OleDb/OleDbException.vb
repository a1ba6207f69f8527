' A stand-in for System.Data.OleDb.OleDbException, the error the Jet OLE DB text driver raises
' for a statement it can't carry out: Jet can't be had here and Mono's System.Data does not
' implement OLE DB. Only what 009's Form1 catches.
Namespace System.Data.OleDb

    Public Class OleDbException
        Inherits Exception

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub

    End Class

End Namespace
