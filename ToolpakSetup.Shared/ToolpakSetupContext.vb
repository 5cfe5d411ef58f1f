''' <summary>
''' Per-product settings used by the shared runner and update code; each product gets a factory
''' below.
''' </summary>
Public Class ToolpakSetupContext
    Public Property ProductDisplayName As String
    Public Property SetupExeFileName As String
    Public Property FixPathsShortcutName As String
    Public Property VelopackAppId As String
    Public Property SoftwareCompilerId As Integer
    ''' <summary>
    ''' OnUninstall iterates these roots with For Each, so this must not be Nothing; use an
    ''' empty array instead.
    ''' </summary>
    Public Property LegacyInstallRoots As String()
    ''' <summary>
    ''' Both factories use lower-case fragments with a leading backslash.
    ''' </summary>
    Public Property RegistryStaleMarkers As String()

    ''' <summary>
    ''' Settings for the Zalvovex product.
    ''' </summary>
    Public Shared Function CreateZalvovex() As ToolpakSetupContext
        Return New ToolpakSetupContext With {
            .ProductDisplayName = "Zalvovex Toolpak",
            .SetupExeFileName = "Zalvovex Toolpak Setup.exe",
            .FixPathsShortcutName = "Fix Zalvovex Toolpak Paths.lnk",
            .VelopackAppId = "ZalvovexToolpak",
            .SoftwareCompilerId = 406,
            .LegacyInstallRoots = {"C:\Program Files (x86)\LanleVel\Zalvovex Toolpak"},
            .RegistryStaleMarkers = {"\zalvovex toolpak", "\zalvovextoolpak"}
        }
    End Function

    ''' <summary>
    ''' Settings for the Selrilia product.
    ''' </summary>
    Public Shared Function CreateSelrilia() As ToolpakSetupContext
        Return New ToolpakSetupContext With {
            .ProductDisplayName = "Selrilia Toolpak",
            .SetupExeFileName = "Selrilia Toolpak Setup.exe",
            .FixPathsShortcutName = "Fix Selrilia Toolpak Paths.lnk",
            .VelopackAppId = "SelriliaToolpak",
            .SoftwareCompilerId = 425,
            .LegacyInstallRoots = {"C:\Program Files (x86)\LanleVel\Selrilia Toolpak"},
            .RegistryStaleMarkers = {"\selrilia toolpak", "\selriliatoolpak"}
        }
    End Function
End Class
