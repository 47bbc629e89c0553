' Defines the setting model: a base Setting that holds a name, a string value, a Type tag and a
' Collection of bound controls. Combo and text variants push value changes out to their bound
' controls. A ComboSetting keeps an array of Value entries, each with a name and a selected flag,
' and tracks the current one by index; setting its value looks up the name and moves the selection
' there. SettingsManager switches on the Type string to choose each editor control.
Option Strict On

Namespace Settings.Types
    Namespace Values
        ''' <summary>
        ''' One choice in a combo setting, whose selected flag is kept in step by
        ''' ComboSetting.selectedIndex.
        ''' </summary>
        Friend Class Value
            Public name As String
            Public selected As Boolean

            Public Sub New()
                name = ""
                selected = False
            End Sub

            Public Sub New(ByVal Name As String)
                Me.name = Name
                selected = False
            End Sub

            Public Sub New(ByVal Name As String, ByVal Selected As Boolean)
                Me.name = Name
                Me.selected = Selected
            End Sub
        End Class
    End Namespace
#Region "Setting classes"

#Region "Basic setting class"

    Friend MustInherit Class Setting
        Friend theName, theValue As String
        ''' <summary>
        ''' Each subclass constructor sets this to its class name, and it is matched as a string
        ''' when editors are built.
        ''' </summary>
        Public Type As String
        Friend theObjectToManage As Object

#Region "Constructors"

        Public Sub New(ByRef ObjectToManage As Object)
            theObjectToManage = ObjectToManage
        End Sub

#End Region

#Region "Properties"

        Public ReadOnly Property name() As String
            Get
                Return theName
            End Get
        End Property

        Public Overridable Property value() As String
            Get
                Return theValue

            End Get
            Set(ByVal value As String)
                theValue = value
            End Set
        End Property

#End Region

#Region "Bounds"

        ''' <summary>
        ''' A 1-based Collection of the controls that show this setting, which subclasses expose as
        ''' a typed array.
        ''' </summary>
        Public theBoundedControls As New Collection

#End Region
    End Class
#End Region

    Friend Class ComboSetting : Inherits Setting
        Friend theValues As Values.Value()

        Public Sub BoundControl(ByVal combo As ComboBox)
            MyBase.theBoundedControls.Add(combo)
        End Sub

        ''' <summary>
        ''' Shadows the base collection with a ComboBox array. It drops Nothing entries, then copies
        ''' the rest in order, shifting from the Collection's 1-based index to the array's 0-based
        ''' one. Every item must be a ComboBox, or the cast throws.
        ''' </summary>
        Public ReadOnly Property theBoundedControls() As System.Windows.Forms.ComboBox()
            Get
                Dim i As Integer
                For i = 1 To MyBase.theBoundedControls.Count
                    If MyBase.theBoundedControls.Item(i) Is Nothing Then MyBase.theBoundedControls.Remove(i)
                Next 'Remove all holes in collection array

                Dim arr As Array = Array.CreateInstance(GetType(ComboBox), MyBase.theBoundedControls.Count)
                Dim temparr(0) As ComboBox
                For i = 1 To MyBase.theBoundedControls.Count
                    temparr(0) = CType(MyBase.theBoundedControls.Item(i), ComboBox)
                    Array.Copy(temparr, 0, arr, i - 1, 1)
                Next 'Filling the resulting array

                Return CType(arr, ComboBox())

            End Get
        End Property

        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal Value As String)

                selectValue(Value)
            End Set
        End Property

        Public Sub selectValue(ByVal val As String)

            ' The lookup runs only when the value differs. A name not found in theValues leaves
            ' the index and flags unchanged but is still stored; for example, with Canada and USA,
            ' selecting Mexico keeps index 0 while value reads Mexico.
            If val <> MyBase.theValue Then
                Dim i As Integer
                For i = 0 To theValues.Length - 1
                    If theValues(i).name = val Then
                        selectedIndex = i
                        Exit For
                    End If
                Next
            End If

            MyBase.value = val
        End Sub

        Dim selIndex As Integer = 0
        Public Property selectedIndex() As Integer
            Get
                Return selIndex
            End Get

            Set(ByVal Value As Integer)
                ' Setting the current index does nothing, which includes index 0 at the start, and
                ' an index outside theValues throws.
                If selIndex = Value Then Exit Property

                Dim i As Integer
                For i = 0 To theValues.Length - 1
                    theValues(i).selected = False
                Next

                theValue = theValues(Value).name
                theValues(Value).selected = True
                selIndex = Value

                Dim RefCombo As ComboBox
                For Each RefCombo In theBoundedControls
                    ' A combo's Text is written only when it differs from the name, so a combo
                    ' that already shows it is left alone and raises no change event.
                    If RefCombo.Text <> theValues(Value).name Then
                        RefCombo.Text = theValues(Value).name
                    End If
                Next
            End Set
        End Property

        Public Overridable Property values() As Values.Value()
            Get
                Return theValues
            End Get

            Set(ByVal Value As Values.Value())
                theValues = Value


            End Set
        End Property

        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            ' SettingsManager.showPanel matches this exact string to build a ComboBox.
            Type = "ComboSetting"
        End Sub

        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)
            selectValue(defaultValue)
        End Sub
    End Class

    Friend Class TextSetting : Inherits Setting

        Public Sub BoundControl(ByVal combo As TextBox)
            MyBase.theBoundedControls.Add(combo)
        End Sub

        Public ReadOnly Property theBoundedControls() As System.Windows.Forms.TextBox()
            Get
                Dim i As Integer
                For i = 1 To MyBase.theBoundedControls.Count
                    If MyBase.theBoundedControls.Item(i) Is Nothing Then MyBase.theBoundedControls.Remove(i)
                Next 'Remove all holes in collection array

                Dim arr As Array = Array.CreateInstance(GetType(TextBox), MyBase.theBoundedControls.Count)
                Dim temparr(0) As TextBox
                For i = 1 To MyBase.theBoundedControls.Count
                    temparr(0) = CType(MyBase.theBoundedControls.Item(i), TextBox)
                    Array.Copy(temparr, 0, arr, i - 1, 1)
                Next 'Filling the resulting array

                Return CType(arr, TextBox())

            End Get
        End Property

        Public Overrides Property value() As String
            Get
                Return MyBase.theValue
            End Get
            Set(ByVal Value As String)
                ' Unchanged values return early, and only text boxes whose text differs are
                ' rewritten.
                If theValue = Value Then Exit Property

                theValue = Value
                Dim RefText As TextBox
                For Each RefText In theBoundedControls
                    If RefText.Text <> Value Then
                        RefText.Text = Value
                    End If
                Next

            End Set
        End Property

        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)
            ' SettingsManager.showPanel matches this exact string to build a TextBox.
            Type = "TextSetting"
        End Sub
    End Class

#End Region
End Namespace
