Imports System.ComponentModel

''' <summary>
''' Settings page for the USB timer, writing straight to the strTuC settings. The converters fix
''' the role of each channel: 0 can only be start, 1 can be finish or an intermediate, and 2 to
''' 9 can only be intermediates.
''' </summary>
Public Class clsSetUSB
    ''' <summary>
    ''' Start can only be put on channel 0.
    ''' </summary>
    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelStaStringConverter))> _
   Public Property Channel0() As String
        Get
            ' The getter reads the setting on every access and keeps no local copy, so the grid
            ' always shows what strTuC0 currently holds.
            Return My.Settings.strTuC0
        End Get
        Set(ByVal value As String)
            ' The value goes into the in-memory My.Settings only, and reaches disk only when the
            ' settings are saved. The setter checks nothing: the blank-or-STA limit comes from the
            ' converter in the grid, so code that assigns Channel0 directly can store any string.
            My.Settings.strTuC0 = value
        End Set
    End Property
    ''' <summary>
    ''' Finish can only be put on channel 1.
    ''' </summary>
    <Category("3. Channels:")> _
            <TypeConverter(GetType(TimingChannelFinIntStringConverter))> _
    Public Property Channel1() As String
        Get
            Return My.Settings.strTuC1
        End Get
        Set(ByVal value As String)
            ' Through the grid, channel 1 accepts blank, FIN, I1, I2 or I3, so the stored value
            ' may mark either a finish or an intermediate.
            My.Settings.strTuC1 = value
        End Set
    End Property

    ''' <summary>
    ''' From here on, each channel offers only blank or I1 to I3, as on the second port.
    ''' </summary>
    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel2() As String
        Get
            ' Each channel property reads and writes the strTuC setting with the same digit. A new
            ' channel copied from this one must change both the property name and the setting
            ' name, or two properties will share one setting.
            Return My.Settings.strTuC2
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC2 = value
        End Set
    End Property

    ''' <summary>
    ''' Every channel uses the same category text, so the grid shows all ten channels under one
    ''' heading. The leading "3." is part of the name, and it places the group when the grid sorts
    ''' categories alphabetically.
    ''' </summary>
    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel3() As String
        Get
            Return My.Settings.strTuC3
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC3 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel4() As String
        Get
            Return My.Settings.strTuC4
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC4 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel5() As String
        Get
            Return My.Settings.strTuC5
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC5 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel6() As String
        Get
            Return My.Settings.strTuC6
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC6 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel7() As String
        Get
            Return My.Settings.strTuC7
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC7 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel8() As String
        Get
            Return My.Settings.strTuC8
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC8 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel9() As String
        Get
            Return My.Settings.strTuC9
        End Get
        Set(ByVal value As String)
            My.Settings.strTuC9 = value
        End Set
    End Property

    ''' <summary>
    ''' These converters are nested in clsSetUSB, so GetType in this class binds to these copies
    ''' and not to the same-named ones in clsSetPort2. Editing a list here changes only the USB
    ''' page.
    ''' </summary>
    Public Class TimingChannelStaStringConverter
        Inherits StringConverter
        ''' <summary>
        ''' The list is built once for each converter instance. Its order is the order of the
        ''' dropdown, and the blank entry first lets the user clear a channel's role.
        ''' </summary>
        Private Chanel As New TypeConverter.StandardValuesCollection(New String() {"", "STA"})

        ''' <summary>
        ''' The context argument is ignored, so every property that uses this converter gets the
        ''' same list.
        ''' </summary>
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return Chanel
        End Function

        ''' <summary>
        ''' Returning True makes the grid offer a fixed dropdown instead of an editable box, so the
        ''' user can only pick one of the listed strings.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Without True here, the grid would not ask for the standard values, and the channel would
        ''' become a free text field.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    ''' <summary>
    ''' Offers blank, finish or one of the three intermediates.
    ''' </summary>
    Public Class TimingChannelFinIntStringConverter
        Inherits StringConverter
        ''' <summary>
        ''' FIN sits beside I1 to I3, which is why channel 1 can act as a finish or an intermediate.
        ''' </summary>
        Private Chanel As New TypeConverter.StandardValuesCollection(New String() {"", "FIN", "I1", "I2", "I3"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return Chanel
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    ''' <summary>
    ''' The converter for channels 2 to 9 leaves out both STA and FIN, so start and finish can never
    ''' be assigned to them from the grid.
    ''' </summary>
    Public Class TimingChannelIntStringConverter
        Inherits StringConverter
        ''' <summary>
        ''' Apart from blank, only I1, I2 and I3 are allowed, so several channels can hold the same
        ''' intermediate label.
        ''' </summary>
        Private Chanel As New TypeConverter.StandardValuesCollection(New String() {"", "I1", "I2", "I3"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return Chanel
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The converter offers "True" and "False" as strings. A property it decorates keeps a String
    ''' type and stores the text, not a Boolean.
    ''' </summary>
    Public Class BooleanStringConverter
        Inherits StringConverter

        ''' <summary>
        ''' Values picked in the grid are stored with exactly this spelling and case, so any code
        ''' that compares them must match "True" and "False" exactly.
        ''' </summary>
        Private chanel As New TypeConverter.StandardValuesCollection(New String() {"True", "False"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return chanel
        End Function

        ''' <summary>
        ''' As in the channel converters, True limits the choice to the two listed strings. Without
        ''' it the user could type something like "yes".
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

End Class
