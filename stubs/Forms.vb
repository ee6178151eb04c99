' Stand-in for the application framework's Windows Forms controls: written from this program's
' callers only.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports MicroFour.StrataFrame.Business

Namespace MicroFour.StrataFrame.UI

    Public NotInheritable Class Localization
        ''' <summary>The language of the message table (1029 Czech; English for any other).</summary>
        Public Shared Property MessageLocaleID As Integer
    End Class

End Namespace

Namespace MicroFour.StrataFrame.UI.Windows.Forms

    Public Class StandardForm
        Inherits Form
        Public Property PrimaryBusinessObject As BusinessLayer
    End Class

    ''' <summary>A gradient band across the top of a form, showing its Title.</summary>
    Public Class GradientFormHeader
        Inherits Control

        Private _Title As String = ""

        Public Sub New(ByVal Container As IContainer)
            Container.Add(Me)
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer, True)
        End Sub

        Public Property ParentContainer As ContainerControl
        Public Property PropertyToLocalize As String

        Public Property Title As String
            Get
                Return _Title
            End Get
            Set(ByVal Value As String)
                _Title = Value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Using Brush As New LinearGradientBrush(ClientRectangle, Color.SteelBlue, Color.White, LinearGradientMode.Horizontal), _
                    TitleFont As New Font(Font.FontFamily, 14, FontStyle.Bold)
                e.Graphics.FillRectangle(Brush, ClientRectangle)
                TextRenderer.DrawText(e.Graphics, Title, TitleFont, New Point(10, 15), Color.White)
            End Using
        End Sub
    End Class

    ''' <summary>
    ''' Shows the BindingField of its BusinessObject's current record, and, where BindingEditable,
    ''' writes what is typed into that field while the business object adds or edits.
    ''' </summary>
    Public Class Textbox
        Inherits System.Windows.Forms.TextBox

        Private _BusinessObject As BusinessLayer
        Private _Refreshing As Boolean

        Public Property BindingEditable As Boolean
        Public Property BindingField As String
        Public Property BusinessObjectEvaluated As Boolean

        Public Property BusinessObject As BusinessLayer
            Get
                Return _BusinessObject
            End Get
            Set(ByVal Value As BusinessLayer)
                _BusinessObject = Value
                MaxLength = Value.FieldLengths(BindingField)
                AddHandler Value.Navigated, AddressOf RefreshFromBusinessObject
                AddHandler Value.EditingStateChanged, AddressOf RefreshFromBusinessObject
                Value.AddEventHandler(BindingField & "Changed", New EventHandler(AddressOf RefreshFromBusinessObject))
                RefreshFromBusinessObject(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub RefreshFromBusinessObject(ByVal sender As Object, ByVal e As EventArgs)
            Dim HasRow As Boolean = _BusinessObject.CurrentRowIndex >= 0
            Me.ReadOnly = Not (BindingEditable AndAlso HasRow AndAlso _BusinessObject.EditingState <> BusinessEditingState.Idle)
            Dim Value As String = If(HasRow, CStr(_BusinessObject.FieldValue(BindingField)), "")
            If Text <> Value Then
                _Refreshing = True
                Text = Value
                _Refreshing = False
            End If
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not _Refreshing AndAlso Not Me.ReadOnly Then _BusinessObject.FieldValue(BindingField) = Text
        End Sub
    End Class

    ''' <summary>
    ''' Moves through, adds, edits, deletes, saves and undoes the records of the PrimaryBusinessObject
    ''' of its ParentContainer.
    ''' </summary>
    Public Class MaintenanceFormToolStrip
        Inherits ToolStrip

        Private Shared ReadOnly _Names As String() = {"First", "Previous", "Next", "Last", "New", "Edit", "Delete", "Save", "Undo"}
        ''' <summary>The captions of the buttons by message locale; the names serve for English.</summary>
        Private Shared ReadOnly _Captions As New Dictionary(Of Integer, String()) From { _
            {1029, {"První", "Předchozí", "Další", "Poslední", "Nový", "Upravit", "Smazat", "Uložit", "Zpět"}}}
        Private _ParentContainer As ContainerControl
        Private _BusinessObject As BusinessLayer

        Public Sub New()
            MyBase.New()
            Dim Captions As String() = Nothing
            If Not _Captions.TryGetValue(Localization.MessageLocaleID, Captions) Then Captions = _Names
            For Index As Integer = 0 To _Names.Length - 1
                Items.Add(New ToolStripButton(Captions(Index), Nothing, AddressOf Button_Click, _Names(Index)))
            Next
        End Sub

        Public Property UseAlternateThemeColors As Boolean

        Public Property ParentContainer As ContainerControl
            Get
                Return _ParentContainer
            End Get
            Set(ByVal Value As ContainerControl)
                _ParentContainer = Value
                AddHandler CType(Value, Form).Load, AddressOf ParentContainer_Load
            End Set
        End Property

        Private Sub ParentContainer_Load(ByVal sender As Object, ByVal e As EventArgs)
            _BusinessObject = CType(_ParentContainer, StandardForm).PrimaryBusinessObject
            AddHandler _BusinessObject.Navigated, AddressOf RefreshButtons
            AddHandler _BusinessObject.EditingStateChanged, AddressOf RefreshButtons
            RefreshButtons(Me, EventArgs.Empty)
        End Sub

        Private Sub RefreshButtons(ByVal sender As Object, ByVal e As EventArgs)
            Dim Idle As Boolean = _BusinessObject.EditingState = BusinessEditingState.Idle
            Dim Index As Integer = _BusinessObject.CurrentRowIndex
            Dim CanGoBack As Boolean = Idle AndAlso Index > 0
            Dim CanGoOn As Boolean = Idle AndAlso Index < _BusinessObject.Count - 1
            Dim HasRow As Boolean = Idle AndAlso Index >= 0
            Dim Enabled As Boolean() = {CanGoBack, CanGoBack, CanGoOn, CanGoOn, Idle, HasRow, HasRow, Not Idle, Not Idle}
            For Index = 0 To Enabled.Length - 1
                Items(Index).Enabled = Enabled(Index)
            Next
        End Sub

        Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs)
            Select Case CType(sender, ToolStripItem).Name
                Case "First" : _BusinessObject.MoveFirst()
                Case "Previous" : _BusinessObject.MovePrevious()
                Case "Next" : _BusinessObject.MoveNext()
                Case "Last" : _BusinessObject.MoveLast()
                Case "New" : _BusinessObject.Add()
                Case "Edit" : _BusinessObject.Edit()
                Case "Delete" : _BusinessObject.DeleteCurrentRow()
                Case "Undo" : _BusinessObject.Undo()
                Case "Save"
                    If Not _BusinessObject.Save() Then MessageBox.Show(String.Join(Environment.NewLine, _BusinessObject.BrokenRules))
            End Select
        End Sub
    End Class

End Namespace
