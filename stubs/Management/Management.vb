' Stand-in for System.Management (WMI): it answers the one query the program makes,
' SELECT * FROM Win32_ComputerSystemProduct, whose IdentifyingNumber is the machine's DMI serial
' number (/sys/class/dmi/id/product_serial, else product_uuid). Where neither can be read, or for
' any other query, it throws ManagementException as WMI does.
Namespace System.Management

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        ''' <summary>
        ''' The scope argument is ignored in this stub, unlike System.Management, which uses it as
        ''' the WMI namespace to query.
        ''' </summary>
        Public Sub New(scope As String, queryString As String)
            Query = queryString
        End Sub

        Public Function [Get]() As ManagementObjectCollection
            If Not Regex.IsMatch(Query, "^\s*SELECT\s+\*\s+FROM\s+Win32_ComputerSystemProduct\s*$", RegexOptions.IgnoreCase) Then
                Throw New ManagementException("Not supported: " & Query)
            End If
            For Each name As String In {"product_serial", "product_uuid"}
                Try
                    Dim serial As String = File.ReadAllText("/sys/class/dmi/id/" & name).Trim()
                    If serial <> "" Then
                        Dim product As New ManagementObject
                        product.Properties("IdentifyingNumber") = serial
                        Return New ManagementObjectCollection(New List(Of ManagementObject) From {product})
                    End If
                Catch ex As Exception When TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
                End Try
            Next
            Throw New ManagementException("The machine's serial number (/sys/class/dmi/id/product_serial or product_uuid) cannot be read.")
        End Function
    End Class

    Public Class ManagementObjectCollection
        Inherits ObjectModel.ReadOnlyCollection(Of ManagementObject)

        Friend Sub New(list As IList(Of ManagementObject))
            MyBase.New(list)
        End Sub
    End Class

    Public Class ManagementObject
        Friend ReadOnly Properties As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public ReadOnly Property Item(propertyName As String) As Object
            Get
                ' An unknown property name throws KeyNotFoundException in this stub, unlike
                ' System.Management, which throws ManagementException.
                Return Properties(propertyName)
            End Get
        End Property
    End Class

    Public Class ManagementException
        Inherits Runtime.InteropServices.ExternalException

        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
    End Class

End Namespace
