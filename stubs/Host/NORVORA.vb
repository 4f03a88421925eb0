' Stand-in for the host application's NORVORA library, which can't be had here: only the types
' and members that the plug-in uses, each doing its plain work.

Namespace NORVORA

    Public Class myUserControl
        Inherits UserControl
    End Class

    Public Class myLabel
        Inherits Label
    End Class

    Public Class myNumericUpDown
        Inherits NumericUpDown
    End Class

    Public Class myFlowLayoutPanel
        Inherits FlowLayoutPanel
    End Class

    Public Class myPictureButton
        Inherits PictureBox
    End Class

    ''' <summary>
    ''' A text box for figures of one decimal accuracy code.
    ''' </summary>
    Public Class myTextBoxDA
        Inherits TextBox

        Public Property DecimalAccuracyCode As String
        Public Property FormatFunction As Func(Of Object, String)
        Public Property ParseFunction As Func(Of String, Object)
        Public ReadOnly Property TextType As New clsTextType

        Public Class clsTextType
            Public Property Type As String
        End Class
    End Class

    ''' <summary>
    ''' A header line; clicking it toggles Status between Show and Hide.
    ''' </summary>
    Public Class ucShowHideLine
        Inherits UserControl

        Public Enum enumStatus
            Show
            Hide
        End Enum

        Public Event StatusChanged(sender As Object, e As J2EventArg.DataChangedEventArgs)

        Private ReadOnly _Header As New Label With {.AutoSize = True, .Dock = DockStyle.Top, .UseMnemonic = False}
        Private _Status As enumStatus = enumStatus.Show

        Public Sub New()
            Controls.Add(_Header)
            AddHandler _Header.Click, Sub() OnClick(EventArgs.Empty)
        End Sub

        Public Property HeaderText As String
            Get
                Return _Header.Text
            End Get
            Set(value As String)
                _Header.Text = value
            End Set
        End Property

        Public Property Status As enumStatus
            Get
                Return _Status
            End Get
            Set(value As enumStatus)
                If value = _Status Then Exit Property
                _Status = value
                RaiseEvent StatusChanged(Me, New J2EventArg.DataChangedEventArgs With {.NowData = value})
            End Set
        End Property

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            Status = If(Status = enumStatus.Show, enumStatus.Hide, enumStatus.Show)
        End Sub
    End Class

    ''' <summary>
    ''' A form that keeps values per form name under the current user's registry.
    ''' </summary>
    Public Class myBaseForm
        Inherits Form

        Private Function FormKey() As RegistryKey
            Return Registry.CurrentUser.CreateSubKey("Software\Forms\" & Name)
        End Function

        Public Function GetFormRegKeyValue(Key As String) As String
            Using K = FormKey()
                Return CStr(K.GetValue(Key, ""))
            End Using
        End Function

        Public Sub PutFormRegKeyValue(Key As String, Value As String)
            Using K = FormKey()
                K.SetValue(Key, Value)
            End Using
        End Sub
    End Class

    Public Class Project_Public
        Public Shared oApp As clsApp
    End Class

    Public Class clsApp
        Public Property AppName As String
        Public Property UserInfo As New clsUserInfo
    End Class

    Public Class clsUserInfo
        Public Property IsDealer As Boolean
        ''' <summary>
        ''' The rights granted, each as "Area/Right", e.g. "StockValues/View".
        ''' </summary>
        Public Property Rights As New List(Of String)

        Public Function HasAreaRights(Of T)(Area As T, Right As SecurityAreaRights) As Boolean
            Return Rights.Contains(Area.ToString() & "/" & Right.ToString())
        End Function
    End Class

    Public Enum SecurityAreaRights
        View
    End Enum

    Public Module EnumerationExtensions
        Public Function GetStringReference(Value As [Enum]) As String
            Return Value.ToString()
        End Function
    End Module

    Public Class Utility
        Public Shared Property DebugMode As Boolean
    End Class

    Public Class mySortableBindingList(Of T)
        Inherits BindingList(Of T)
    End Class

    Public Module Extensions
        <Extension()>
        Public Function FormatWith(Format As String, ParamArray Args() As Object) As String
            Return String.Format(Format, Args)
        End Function

        <Extension()>
        Public Function LastWriteTime(Assembly As Assembly) As Date
            Return IO.File.GetLastWriteTime(Assembly.Location)
        End Function

        <Extension()>
        Public Function AssemblyVersion(Assembly As Assembly) As Version
            Return Assembly.GetName().Version
        End Function
    End Module

End Namespace

Namespace NORVORA.J2Errors

    Public Class myAppException
        Inherits Exception

        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    Public Class ThreadAborted
        Inherits Exception
    End Class

End Namespace

Namespace NORVORA.J2EventArg

    Public Class DataChangedEventArgs
        Inherits EventArgs

        Public Property NowData As Object
    End Class

    Public Class DataChangingEventArgs
        Inherits EventArgs
    End Class

End Namespace

Namespace NORVORA.J2Logs

    Public Module modLog
        Public Sub LogError(ex As Exception)
            Trace.TraceError(ex.ToString())
        End Sub
    End Module

End Namespace

Namespace NORVORA.J2Dialogue

    Public Module modDialogues
        ''' <summary>
        ''' Always traced; shown in a message box only while this thread runs a message loop.
        ''' </summary>
        Public Sub ErrorMsg(Text As String)
            Trace.TraceWarning(Text)
            If Application.MessageLoop Then MessageBox.Show(Text, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Sub
    End Module

End Namespace
