' Builds the three setting groups shown on the settings form: Location, Application and Profile.
' Each Setting object is created with its stored value, read through the SettingsManager default
' property by setting name. The Country setting is linked to the Province setting so that a
' country change can swap the province list. The finished groups go into Panels, which
' SettingsManager walks both to draw controls and to route value changes by name.
Option Strict On

Imports HeadHunterClient.Settings.Available
Imports HeadHunterClient.Settings.Types

Namespace Settings
    Friend Class Order
    
        Private ConfigTable As DataTable
        Private theObjectToManage As Object
        Private theParent As SettingsManager

        ''' <summary>
        ''' A titled group of settings, where properties holds them in the order showPanel adds
        ''' their rows.
        ''' </summary>
        Structure SettingsPanel
            Public name As String
            Public properties As Setting()
        End Structure

        Public Location, App, Profile As SettingsPanel
        ''' <summary>
        ''' Panels holds three elements, indexes 0 to 2. The structures are copied in, but each copy
        ''' still refers to the same properties array.
        ''' </summary>
        Public Panels(2) As SettingsPanel

#Region "Constructor"

        Public Sub New(ByRef parent As SettingsManager)

            theParent = parent
            theObjectToManage = parent.mainForm
            ConfigTable = parent.ConfigTable

#Region "Location"

            With Location
                .name = "Location"
                .properties = CType(Array.CreateInstance(GetType(Setting), 2), Setting())


                Dim theCountry As Country = New Country(theObjectToManage, CStr(theParent("Country")))
                Dim theState As Province = New Province(theObjectToManage, CStr(theParent("State or province")))

                ' This link must be made before anything sets theCountry.value, because the
                ' Country setter dereferences ProvinceSetting.
                theCountry.ProvinceSetting = theState

                ' Each array is filled from the highest index down. showPanel adds rows starting
                ' from index 0 and docks each one at the top, so higher indexes end up displayed
                ' above lower ones.
                .properties(1) = theCountry
                .properties(0) = theState

            End With
#End Region

#Region "Application"

            With App
                .name = "Application"
                .properties = CType(Array.CreateInstance(GetType(Setting), 4), Setting())

                .properties(3) = New Show_Welcome_Dialog( _
                                                        theObjectToManage, CStr(theParent("Show `Welcome` dialog")))
                .properties(2) = New Expand_window_on_startup( _
                                                        theObjectToManage, CStr(theParent("Expand window on startup")))
                .properties(1) = New Startup_folder( _
                                                        theObjectToManage, CStr(theParent("Startup folder")))
                .properties(0) = New Sort_agencies_by( _
                                                        theObjectToManage, CStr(theParent("Sort agencies by")))

            End With
#End Region

#Region "Profile"

            With Profile
                .name = "Profile"
                .properties = CType(Array.CreateInstance(GetType(Setting), 3), Setting())

                .properties(2) = New Save_password( _
                                                        theObjectToManage, CStr(theParent("Save password")))
                .properties(1) = New Login_on_startup( _
                                                        theObjectToManage, CStr(theParent("Login on startup")))
                .properties(0) = New Date_from( _
                                                        theObjectToManage, CStr(theParent("Show sent flags for the last ___ days")))

            End With
#End Region

            Panels(0) = Profile
            Panels(1) = App
            Panels(2) = Location

        End Sub

#End Region
    End Class
End Namespace
