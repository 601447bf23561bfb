''' <summary>
''' Queries WMI for network adapters and returns, for each adapter configuration that has addresses
''' and subnets, the adapter's name plus its first IP and first subnet mask as byte arrays. GetIP
''' first builds parallel lists of adapter Index and Name from Win32_NetworkAdapter, then walks
''' Win32_NetworkAdapterConfiguration and looks up each configuration's name by Index. IPinfo holds
''' each result and lets both addresses be read or set as text.
''' </summary>
Module ModuleXport

    Public Structure IPinfo
        Public Adapter As String 'adapter description
        Public IP As Byte()      'ip address in network byte order (most signif first)
        Public Property IPString As String
            Get
                ' An empty array raises ArgumentNullException instead of returning text.
                If IP.Length <> 0 Then
                    Return New Net.IPAddress(IP).ToString
                Else : Throw New ArgumentNullException
                End If
            End Get
            Set(value As String)
                If value <> "" Then
                    ' GetAddressBytes yields 4 bytes for IPv4 text and 16 for IPv6, so IP's length
                    ' follows the parsed family.
                    IP = Net.IPAddress.Parse(value).GetAddressBytes
                Else : Throw New ArgumentNullException
                End If
            End Set
        End Property

        Public Subnet As Byte() 'subnet mask
        Public Property SubnetString As String
            Get
                If Subnet.Length <> 0L Then
                    Return New Net.IPAddress(Subnet).ToString
                Else : Throw New ArgumentNullException
                End If
            End Get
            Set(value As String)
                If value <> "" Then
                    Subnet = Net.IPAddress.Parse(value).GetAddressBytes
                Else : Throw New ArgumentNullException
                End If
            End Set
        End Property
    End Structure

    Function GetIP() As IPinfo()

        ' adapterIndexes and adapterNames are filled in step, so the name for an Index sits at the
        ' same position, which the IndexOf lookup below relies on.
        Dim adapterIndexes As New ArrayList
        Dim adapterNames As New ArrayList
        Dim validadapters As New ArrayList

        Dim networkAdapterClass As New Management.ManagementClass("Win32_NetworkAdapter")
        Dim adaptercol As Management.ManagementObjectCollection = networkAdapterClass.GetInstances

        For Each adapter As Management.ManagementObject In adaptercol  'obtain a list of adapter names/indexes
            adapterIndexes.Add(adapter.Item("Index"))
            adapterNames.Add(adapter.Item("Name"))
            adapter.Dispose()
        Next
        adaptercol.Dispose()
        networkAdapterClass.Dispose()

        Dim networkConfigClass As New Management.ManagementClass("Win32_NetworkAdapterConfiguration")
        adaptercol = networkConfigClass.GetInstances

        For Each adapter As Management.ManagementObject In adaptercol
            Dim ipcol As String() = adapter.Item("IPAddress")  'collections of all ips the adapter is assigned (may be ipv4 and ipv6)
            Dim subnetcol As String() = adapter.Item("IPSubnet") 'collections of all subnet the corresponding ips are on

            ' Configurations lacking addresses or subnets, or whose Index matches no listed
            ' adapter, are skipped.
            If ipcol IsNot Nothing And adapterIndexes.Contains(adapter.Item("Index")) And subnetcol IsNot Nothing Then

                Dim info As New IPinfo
                info.Adapter = adapterNames(adapterIndexes.IndexOf(adapter.Item("Index"))).ToString
                info.IP = System.Net.IPAddress.Parse(ipcol(0)).GetAddressBytes
                ' The first subnet is paired with the first address by position.
                info.Subnet = System.Net.IPAddress.Parse(subnetcol(0)).GetAddressBytes
                validadapters.Add(info)

            End If
            adapter.Dispose()
        Next
        adaptercol.Dispose()
        networkConfigClass.Dispose()

        ' Callers get Nothing, not an empty array, when no adapter qualifies.
        If validadapters.Count = 0 Then
            Return Nothing
        Else
            ' Copies into a typed array of exactly Count elements, since the upper bound is
            ' Count-1.
            Dim temp(validadapters.Count - 1) As IPinfo
            Dim i As Integer = 0
            For Each item As IPinfo In validadapters
                temp(i) = item
                i = i + 1
            Next
            Return temp
        End If

    End Function

End Module
