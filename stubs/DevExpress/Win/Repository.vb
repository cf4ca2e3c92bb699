' Stand-in for DevExpress DevExpress.XtraEditors.Repository: the Properties objects of the editors (settings an editor reads).
Imports System.ComponentModel
Imports DevExpress.Utils
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Mask

Namespace DevExpress.XtraEditors.Repository

    ''' <summary>Settings shared by all editors. Changing one that shows refreshes the owning editor.</summary>
    Partial Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize

        Private _readOnly As Boolean
        Private _nullText As String = ""
        Friend OwnerEdit As BaseEdit

        Public ReadOnly Property Appearance As New AppearanceObject
        Public ReadOnly Property AppearanceDisabled As New AppearanceObject
        Public Property BorderStyle As BorderStyles
        Public Property AllowNullInput As DefaultBoolean = DefaultBoolean.Default

        Public Property [ReadOnly] As Boolean
            Get
                Return _readOnly
            End Get
            Set(value As Boolean)
                _readOnly = value : OnChanged()
            End Set
        End Property

        ''' <summary>Text shown when the value is empty (lookups).</summary>
        Public Property NullText As String
            Get
                Return _nullText
            End Get
            Set(value As String)
                _nullText = If(value, "") : OnChanged()
            End Set
        End Property

        Protected Sub OnChanged()
            If OwnerEdit IsNot Nothing Then OwnerEdit.OnPropertiesChanged()
        End Sub

        ''' <summary>
        ''' This is empty here, so each setter called between BeginInit and EndInit still calls
        ''' OnChanged at once. DevExpress repository items hold back change notifications until
        ''' EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            OnChanged()
        End Sub
    End Class

    Partial Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Private _usePassword As Boolean
        Public ReadOnly Property Mask As New MaskProperties
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo

        Public Property UseSystemPasswordChar As Boolean
            Get
                Return _usePassword
            End Get
            Set(value As Boolean)
                _usePassword = value : OnChanged()
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemButtonEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property Buttons As New EditorButtonCollection
    End Class

    Partial Public Class RepositoryItemPopupBase
        Inherits RepositoryItemButtonEdit
    End Class

    ''' <summary>The time part settings of a DateEdit (stored only).</summary>
    Partial Public Class RepositoryItemTimeEdit
        Inherits RepositoryItemButtonEdit
    End Class

    Partial Public Class RepositoryItemDateEdit
        Inherits RepositoryItemPopupBase
        ''' <summary>A date shown as empty (e.g. Date.MinValue).</summary>
        Public Property NullDate As Object = Date.MinValue
        Public Property ShowWeekNumbers As Boolean
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTimeEdit
    End Class

    Partial Public Class RepositoryItemCalcEdit
        Inherits RepositoryItemPopupBase
    End Class

    Partial Public Class RepositoryItemSpinEdit
        Inherits RepositoryItemButtonEdit
        ''' <summary>
        ''' Increment, MinValue and MaxValue are plain auto properties, so setting them never calls
        ''' OnChanged and an editor already shown is not refreshed. DevExpress repository items
        ''' notify their editor when such settings change.
        ''' </summary>
        Public Property Increment As Decimal = 1D
        Public Property MinValue As Decimal
        Public Property MaxValue As Decimal
    End Class

    ''' <summary>Settings of the lookups: the list (an IList or IListSource), the shown property path and the value property path.</summary>
    Partial Public Class RepositoryItemLookUpEditBase
        Inherits RepositoryItemPopupBase
        Private _dataSource As Object
        Private _displayMember As String = ""
        Private _valueMember As String = ""
        Public Property ImmediatePopup As Boolean

        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                _dataSource = value : OnChanged()
            End Set
        End Property

        Public Property DisplayMember As String
            Get
                Return _displayMember
            End Get
            Set(value As String)
                _displayMember = If(value, "") : OnChanged()
            End Set
        End Property

        ''' <summary>Empty: the editor's value is the chosen list item itself.</summary>
        Public Property ValueMember As String
            Get
                Return _valueMember
            End Get
            Set(value As String)
                _valueMember = If(value, "") : OnChanged()
            End Set
        End Property
    End Class

    Partial Public Class RepositoryItemLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        ''' <summary>Columns shown in the drop-down list.</summary>
        Public ReadOnly Property Columns As New LookUpColumnInfoCollection
    End Class

    Partial Public Class RepositoryItemGridLookUpEdit
        Inherits RepositoryItemLookUpEditBase
        ''' <summary>The view whose visible Columns are shown in the drop-down list.</summary>
        Public Property View As DevExpress.XtraGrid.Views.Grid.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
    End Class

    Partial Public Class RepositoryItemPictureEdit
        Inherits RepositoryItem
        Public Property ShowMenu As Boolean = True
    End Class

End Namespace
