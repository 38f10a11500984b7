' Releases a COM object's wrapper, then forces garbage collection whether or not the release
' throws.
Partial Class StockRegNew
    Inherits System.Windows.Forms.Form

    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' Decrements the runtime callable wrapper's reference count on the COM object.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
End Class
