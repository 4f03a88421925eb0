' Stand-in for the host application's plug-in interfaces (J2BasePI, IBSPI, App_Library), which
' can't be had here: only the types and members that the plug-in uses.

Namespace J2BasePI

    Public Interface iJ2BasePI
        ReadOnly Property Name As String
        Sub PluginInitialized()
        ReadOnly Property SortOrder As Byte
        ReadOnly Property Enabled As Boolean
        ReadOnly Property AboutAuthor As String
        ReadOnly Property AboutCopyright As String
        ReadOnly Property AboutDescription As String
        ReadOnly Property AboutFullName As String
        ReadOnly Property AboutDate As Date
        ReadOnly Property AboutVersion As Version
        ReadOnly Property DLLFile As String
        ReadOnly Property ContextMenuStrip As ContextMenuStrip
        ReadOnly Property ToolTipText As String
        ReadOnly Property UID As Guid
        ReadOnly Property Logo As Image
    End Interface

    Public Interface iJ2BaseSettingsPI
        Event PropertyGridSettings As CancelEventHandler
        Event SettingsAction As PluginSettingsEventHandler
        Property enuSettingsType As App_Library.enumPluginSettingsType
        Property GetSuffixName As String
        Sub EditSettings()
    End Interface

    Public Interface iUserControl
    End Interface

    Public Class PluginSettingsEventArgs
        Inherits EventArgs

        Public Enum enumSettingAction
            GetSetting
            SetSetting
        End Enum

        Public Property SettingAction As enumSettingAction
        Public Property Plugin As iJ2BasePI
        Public Property SettingName As String
        Public Property SettingValue As String
    End Class

    Public Delegate Sub PluginSettingsEventHandler(sender As Object, e As PluginSettingsEventArgs)

End Namespace

Namespace IBSPI

    Public Interface ITransactionExtraItemDetails
        Property oTransaction As IBS_DAL.Transaction2
        Function ShowUserControl(Ledger As IBS_DAL.enumLedger, SubLedger As IBS_DAL.enumSubLedger) As Boolean
        Sub UpdateItem(oItem As IBS_DAL.Item, e As EventArgs)
    End Interface

    Public Interface IIBSPI
    End Interface

End Namespace

Namespace App_Library

    Public Enum enumPluginSettingsType
        PropertyGrid
    End Enum

End Namespace
