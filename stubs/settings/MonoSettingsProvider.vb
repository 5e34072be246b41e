' Stand-in for the saving of LocalFileSettingsProvider, which under Mono writes an empty value for every
' setting that holds its default, so that the next start can't read My.Settings back. Compiled into the
' program; it hands each such setting its default text, then saves as LocalFileSettingsProvider does.
Imports System.Configuration

Namespace My
    <SettingsProvider(GetType(MonoSettingsProvider))>
    Partial Friend NotInheritable Class MySettings
    End Class

    Friend Class MonoSettingsProvider
        Inherits LocalFileSettingsProvider

        Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal values As SettingsPropertyValueCollection)
            For Each value As SettingsPropertyValue In values
                ' Reading the value first takes up a setting that was never read, with its default if unsaved.
                Dim current As Object = value.PropertyValue
                If value.UsingDefaultValue Then value.SerializedValue = value.Property.DefaultValue
            Next
            MyBase.SetPropertyValues(context, values)
        End Sub
    End Class
End Namespace
