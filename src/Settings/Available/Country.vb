' Defines the Country combo setting, offering Canada and USA, and ties it to a Province setting.
' Each time the country value is set, the linked province list is swapped to provinces or states,
' and every combo bound to the province setting is refilled. The chosen country is also copied to
' Module_RemoteFunctions.
Option Strict On

Imports System.Windows.Forms.Application

Imports HeadHunterClient.Settings.Types
Imports HeadHunterClient.Settings.Types.Values
Imports System.Web

Namespace Settings.Available
#Region "Settings classes"

#Region "Location"

    Class Country : Inherits ComboSetting
        Public Shadows Const theName As String = "Country"

#Region "Constructors"

        Public Sub New(ByRef ObjectToManage As Object)
            MyBase.New(ObjectToManage)

            MyBase.theName = theName

            ' There are two entries, and index 0 (Canada) matches ComboSetting's starting selIndex
            ' of 0.
            MyBase.values = CType(Array.CreateInstance(GetType(Value), 2), Value())

            MyBase.values(0) = New Value("Canada", True)
            MyBase.values(1) = New Value("USA", False)

        End Sub

        Public Sub New(ByRef ObjectToManage As Object, ByVal defaultValue As String)
            Me.New(ObjectToManage)

            ' This calls selectValue directly rather than the overridden value setter, so
            ' ProvinceSetting can still be Nothing at this point.
            MyBase.selectValue(defaultValue)
        End Sub

        Public ProvinceSetting As Province

#End Region

#Region "Properties"

        Public Overrides Property value() As String
            Get
                Return theValue
            End Get
            Set(ByVal Value As String)
                MyBase.value = Value
                ' ProvinceSetting must be assigned before this setter runs. Any other text leaves
                ' the province list unchanged, but the combos are still refilled below.
                Select Case UCase(Value)
                    Case "CANADA"
                        ProvinceSetting.values = ProvinceSetting.provinces
                    Case "USA"
                        ProvinceSetting.values = ProvinceSetting.states
                End Select

                Dim c As ComboBox
                For Each c In ProvinceSetting.theBoundedControls
                    With c
                        .Items.Clear()
                        For Each ValueItem As Values.Value In ProvinceSetting.values
                            .Items.Add(ValueItem.name)
                        Next
                    End With
                Next

                Module_RemoteFunctions.Country = Value
            End Set
        End Property

#End Region

    End Class
#End Region

#End Region
End Namespace
