''' <summary>
''' The registry entries that mark a class as an ActiveX control for a COM host.
''' </summary>
Friend Module ComRegistration
    Private Function ClassKeyName(ByVal t As Type) As String
        Return "CLSID\" & t.GUID.ToString("B")
    End Function

    ''' <summary>
    ''' Adds Control, TypeLib (the assembly's Guid) and Version (major.minor) under the class's key.
    ''' </summary>
    Public Sub RegisterControl(ByVal t As Type)
        Dim typeLib As Runtime.InteropServices.GuidAttribute = Attribute.GetCustomAttribute(t.Assembly, GetType(Runtime.InteropServices.GuidAttribute))
        Dim version As Version = t.Assembly.GetName().Version
        Using classKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(ClassKeyName(t))
            classKey.CreateSubKey("Control").Close()
            Using typeLibKey As Microsoft.Win32.RegistryKey = classKey.CreateSubKey("TypeLib")
                typeLibKey.SetValue("", New Guid(typeLib.Value).ToString("B"))
            End Using
            Using versionKey As Microsoft.Win32.RegistryKey = classKey.CreateSubKey("Version")
                versionKey.SetValue("", version.Major & "." & version.Minor)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Removes the class's key with all that is under it.
    ''' </summary>
    Public Sub UnregisterControl(ByVal t As Type)
        Microsoft.Win32.Registry.ClassesRoot.DeleteSubKeyTree(ClassKeyName(t), False)
    End Sub
End Module
