' Stand-in for defects of Mono's settings store. Mono writes every setting still at its default back
' as an empty value on the first Save (colours then read back as Color.Empty, strings as ""), its
' provider's Reset stores nothing, and its ApplicationSettingsBase.Reset saves the values it held
' right after, which puts them back. This provider hands on, as .NET's own does, only the values that
' the program set: changed (IsDirty) and not at their default (on Mono a value never read in the run
' is not at its default, and a colour read from its default is changed). It reads an empty or missing
' stored value as the setting's default, and under Mono makes the save that follows a Reset store
' every setting at its default; so defaults and unset strings stay as they are across runs and a
' reset. MySettings names it; it is compiled into the program.
Public Class MonoSettingsProvider
    Inherits Global.System.Configuration.LocalFileSettingsProvider
    Implements Global.System.Configuration.IApplicationSettingsProvider

    Private resetting As Boolean

    Public Overrides Sub SetPropertyValues(context As Global.System.Configuration.SettingsContext, values As Global.System.Configuration.SettingsPropertyValueCollection)
        Dim changed As New Global.System.Configuration.SettingsPropertyValueCollection
        For Each value As Global.System.Configuration.SettingsPropertyValue In values
            If resetting Then
                Dim reset As New Global.System.Configuration.SettingsPropertyValue(value.Property)
                reset.PropertyValue = reset.PropertyValue
                changed.Add(reset)
            ElseIf value.IsDirty AndAlso Not value.UsingDefaultValue Then
                changed.Add(value)
            End If
        Next
        resetting = False
        MyBase.SetPropertyValues(context, changed)
    End Sub

    Public Overrides Function GetPropertyValues(context As Global.System.Configuration.SettingsContext, properties As Global.System.Configuration.SettingsPropertyCollection) As Global.System.Configuration.SettingsPropertyValueCollection
        Dim values As New Global.System.Configuration.SettingsPropertyValueCollection
        For Each value As Global.System.Configuration.SettingsPropertyValue In MyBase.GetPropertyValues(context, properties)
            If Not value.UsingDefaultValue AndAlso (value.SerializedValue Is Nothing OrElse "".Equals(value.SerializedValue)) Then value = New Global.System.Configuration.SettingsPropertyValue(value.Property)
            values.Add(value)
        Next
        Return values
    End Function

    Public Shadows Sub Reset(context As Global.System.Configuration.SettingsContext) Implements Global.System.Configuration.IApplicationSettingsProvider.Reset
        MyBase.Reset(context)
        resetting = Type.GetType("Mono.Runtime") IsNot Nothing
    End Sub

    Public Shadows Function GetPreviousVersion(context As Global.System.Configuration.SettingsContext, [property] As Global.System.Configuration.SettingsProperty) As Global.System.Configuration.SettingsPropertyValue Implements Global.System.Configuration.IApplicationSettingsProvider.GetPreviousVersion
        Return MyBase.GetPreviousVersion(context, [property])
    End Function

    Public Shadows Sub Upgrade(context As Global.System.Configuration.SettingsContext, properties As Global.System.Configuration.SettingsPropertyCollection) Implements Global.System.Configuration.IApplicationSettingsProvider.Upgrade
        MyBase.Upgrade(context, properties)
    End Sub
End Class
