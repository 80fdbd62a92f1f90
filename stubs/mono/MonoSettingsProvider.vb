' Stand-in for a defect of Mono's settings store, which writes every setting still at its default
' back as an empty value on the first Save (colours then read back as Color.Empty, strings as "").
' It hands on only the values that are not at their default, so defaults and unset strings stay as
' they are across runs. MySettings names it; it is compiled into the program.
Public Class MonoSettingsProvider
    Inherits Global.System.Configuration.LocalFileSettingsProvider

    Public Overrides Sub SetPropertyValues(context As Global.System.Configuration.SettingsContext, values As Global.System.Configuration.SettingsPropertyValueCollection)
        Dim changed As New Global.System.Configuration.SettingsPropertyValueCollection
        For Each value As Global.System.Configuration.SettingsPropertyValue In values
            If Not value.UsingDefaultValue Then changed.Add(value)
        Next
        MyBase.SetPropertyValues(context, changed)
    End Sub
End Class
