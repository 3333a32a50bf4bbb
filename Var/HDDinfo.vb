' Reads network adapter and disk details from WMI and keeps plain holder classes for address and
' drive data. NET, MAC and DomainName each query Win32_NetworkAdapterConfiguration, while
' getHDDnumber queries Win32_DiskDrive. Each takes one field per instance and returns the strings
' in enumeration order. NETaddress and HardDrive only store the values callers assign to them. The
' properties share no results with each other, so they can be read in any order.
Imports System.Management
''' <summary>
''' Each property runs a fresh WMI query and returns a new ArrayList. The shared string field is
''' overwritten by DomainName on every call, so calls running at the same time share it.
''' </summary>
Public Class HDDinfo

    ''' <summary>
    ''' Written only by DomainName, and only when an adapter's DNSDomain is not null.
    ''' </summary>
    Private Shared s As String

    ''' <summary>
    ''' Takes only the first element of each IP-enabled adapter's IPAddress array, so an adapter
    ''' listing several addresses adds one entry.
    ''' </summary>
    Public Shared ReadOnly Property NET() As ArrayList
        Get
            Dim a As New ArrayList
            Using mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Using moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                ' The Object-to-Boolean comparison is late-bound. Adapters without IP bound are
                ' skipped, but they are still disposed below.
                If mo("IPEnabled") = True Then

                    a.Add(mo("IPAddress")(0).ToString())
                End If
                ' Each instance is disposed once it has been read, and the Using blocks then
                ' release the collection and the class.
                mo.Dispose()
            Next
            End Using
            End Using
            Return a
        End Get
    End Property

    ''' <summary>
    ''' Uses the same adapter filter as NET and adds one MacAddress string per IP-enabled adapter.
    ''' </summary>
    Public Shared ReadOnly Property MAC() As ArrayList
        Get
            Dim a As New ArrayList
            Using mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Using moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                If mo("IPEnabled") = True Then
                    a.Add(mo("MacAddress").ToString())
                End If
                mo.Dispose()
            Next
            End Using
            End Using
            Return a
        End Get
    End Property

    ''' <summary>
    ''' Adds one entry per IP-enabled adapter. A null DNSDomain makes ToString throw, and the Catch
    ''' adds "N/A" in its place, so the list length matches the count of enabled adapters.
    ''' </summary>
    Public Shared ReadOnly Property DomainName() As ArrayList
        Get
            Dim a As New ArrayList
            Using mc As New ManagementClass("Win32_NetworkAdapterConfiguration")
            Using moc As ManagementObjectCollection = mc.GetInstances()
            For Each mo As ManagementObject In moc
                If mo("IPEnabled") = True Then
                    Try
                        ' The field is assigned before the Add. It ends up holding the last domain
                        ' read successfully, and a null value leaves the previous value in place.
                        s = mo("DNSDomain").ToString()
                        a.Add(mo("DNSDomain").ToString())
                    Catch
                        a.Add("N/A")
                    End Try
                End If
                mo.Dispose()
            Next
            End Using
            End Using
            Return a
        End Get
    End Property

    ''' <summary>
    ''' Returns the Model string of each Win32_DiskDrive instance, one entry per disk that WMI
    ''' reports.
    ''' </summary>
    Public Shared ReadOnly Property getHDDnumber() As ArrayList
        Get
            Dim Drives As New ArrayList
            ' This s is a local searcher that hides the shared field of the same name inside this
            ' getter.
            Using s As New ManagementObjectSearcher("SELECT * FROM Win32_DiskDrive")
            Using results As ManagementObjectCollection = s.Get()
            Dim disk As ManagementObject
            For Each disk In results
                Drives.Add(disk("Model").ToString())
                disk.Dispose()
            Next
            End Using
            End Using
            Return Drives
        End Get
    End Property

End Class

''' <summary>
''' Holds an IP and MAC pair. The fields are Protected, so subclasses can set them directly.
''' </summary>
Public Class NETaddress
    Protected pIP As String
    Protected pMAC As String

    Public Property IP() As String
        Get
            Return pIP
        End Get
        Set(ByVal value As String)
            pIP = value
        End Set
    End Property

    Public Property MAC() As String
        Get
            Return pMAC
        End Get
        Set(ByVal value As String)
            pMAC = value
        End Set
    End Property
End Class

''' <summary>
''' Holds drive attributes, all as strings, including InstallDate. Every field starts as Nothing.
''' </summary>
Friend Class HardDrive
    Private pModel As String
    Private pType As String
    Private pSerialNo As String
    Private pCaption As String
    Private pCreationClassName As String
    Private pDescription As String
    Private pInstallDate As String
    Private pManufacturer As String
    Private pMediaDescription As String
    Private pName As String
    Private pOtherIdentifyingInfo As String
    Private pPartNumber As String
    Private pSKU As String
    Private pTag As String
    Private pVersion As String

    ''' <summary>
    ''' Sets three fields to Nothing, which is already their default, so a new instance has every
    ''' property as Nothing.
    ''' </summary>
    Public Sub New()
        pModel = Nothing
        pType = Nothing
        pSerialNo = Nothing
    End Sub

    Public Property Version() As String
        Get
            Return pVersion
        End Get
        Set(ByVal value As String)
            pVersion = value
        End Set
    End Property

    Public Property Tag() As String
        Get
            Return pTag
        End Get
        Set(ByVal value As String)
            pTag = value
        End Set
    End Property

    Public Property SKU() As String
        Get
            Return pSKU
        End Get
        Set(ByVal value As String)
            pSKU = value
        End Set
    End Property

    Public Property PartNumber() As String
        Get
            Return pPartNumber
        End Get
        Set(ByVal value As String)
            pPartNumber = value
        End Set
    End Property

    Public Property OtherIdentifyingInfo() As String
        Get
            Return pOtherIdentifyingInfo
        End Get
        Set(ByVal value As String)
            pOtherIdentifyingInfo = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return pName
        End Get
        Set(ByVal value As String)
            pName = value
        End Set
    End Property

    Public Property MediaDescription() As String
        Get
            Return pMediaDescription
        End Get
        Set(ByVal value As String)
            pMediaDescription = value
        End Set
    End Property

    Public Property Manufacturer() As String
        Get
            Return pManufacturer
        End Get
        Set(ByVal value As String)
            pManufacturer = value
        End Set
    End Property

    Public Property InstallDate() As String
        Get
            Return pInstallDate
        End Get
        Set(ByVal value As String)
            pInstallDate = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return pDescription
        End Get
        Set(ByVal value As String)
            pDescription = value
        End Set
    End Property

    Public Property CreationClassName() As String
        Get
            Return pCreationClassName
        End Get
        Set(ByVal value As String)
            pCreationClassName = value
        End Set
    End Property

    Public Property Caption() As String
        Get
            Return pCaption
        End Get
        Set(ByVal value As String)
            pCaption = value
        End Set
    End Property

    Public Property Model() As String
        Get
            Return pModel
        End Get
        Set(ByVal value As String)
            pModel = value
        End Set
    End Property

    Public Property [Type]() As String
        Get
            Return pType
        End Get
        Set(ByVal value As String)
            pType = value
        End Set
    End Property

    Public Property SerialNo() As String
        Get
            Return pSerialNo
        End Get
        Set(ByVal value As String)
            pSerialNo = value
        End Set
    End Property
End Class
