' Wraps a file storage and its cached files as ACPL script objects. Both classes dispatch on
' lower-cased method names and send any other name to ACPLObject. openfile, checkoutfile and
' checkinfile each take a file title from the first argument. checkoutfile returns a cache-file
' wrapper whose getlocalpath gives the path of the cached copy.
Imports Quavitix.CERP.LibSystem

Public Class ACPLFileStorageCacheFile : Inherits ACPLObject
    Protected m_f As FileStorageCacheFile

    Public Sub New(identifier As String, name As String, f As FileStorageCacheFile, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)

        m_f = f
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            Select Case methodname.ToLower
                Case Is = "getlocalpath"
                    ' Returns the wrapped cache file's FileCachedPath as a script string.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.String, m_f.FileCachedPath)
                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        Return Nothing
    End Function
End Class

Public Class ACPLFileStorage : Inherits ACPLObject
    Protected m_fs As FileStorage

    Public Sub New(identifier As String, name As String, fs As FileStorage, Optional isDisposable As Boolean = True)
        MyBase.New(identifier, name, isDisposable)

        m_fs = fs
    End Sub

    Public Overrides Function [ExecuteMethodInternal](ByVal methodname As String, ByVal [params] As System.Collections.Generic.List(Of ACPL.MemoryValue)) As ACPL.MemoryValue
        Try

            Select Case methodname.ToLower
                Case Is = "openfile"
                    Dim filetitle As String = Conv.ToString(params(0).Value, "")

                    ' The single title is wrapped in a one-element array because OpenItems takes a
                    ' list of items; False is passed as its second argument.
                    m_fs.OpenItems({filetitle}, False)

                    Return Nothing

                Case Is = "checkoutfile"
                    Dim filetitle As String = Conv.ToString(params(0).Value, "")

                    Dim cacheFile As FileStorageCacheFile = m_fs.CheckoutItem(filetitle)

                    ' The cache-file wrapper gets a fresh GUID identifier and is created with
                    ' isDisposable set to False.
                    Return New ACPL.MemoryValue(ACPL.ValueTypes.Object, New ACPLFileStorageCacheFile(Guid.NewGuid.ToString, "ACPLFileStorageCacheFile", cacheFile, False))

                Case Is = "checkinfile"
                    Dim filetitle As String = Conv.ToString(params(0).Value, "")

                    ' checkinfile uses the same title text that checkoutfile took.
                    m_fs.CheckinItem(filetitle)

                    Return Nothing

                Case Else
                    Return MyBase.ExecuteMethodInternal(methodname, params)
            End Select

        Catch ex As Exception
            ThrowObjectException(ex)
        End Try

        Return Nothing
    End Function
End Class
