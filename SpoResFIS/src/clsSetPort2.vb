' Exposes the second serial port's settings as properties for a property grid. Each property reads
' and writes its matching My.Settings entry directly, so the grid edits the application settings
' in place. Category attributes group the properties, and their numeric prefixes fix the order,
' because the grid sorts categories alphabetically; Description and DefaultValue give the grid its
' help text and reset value. The nested StringConverter subclasses supply fixed drop-down lists,
' so a property tagged with one offers only that converter's strings. Nothing here validates or
' saves values: setters only assign the setting.
Imports System.ComponentModel

Public Class clsSetPort2
    ''' <summary>
    ''' Stored as text picked from BooleanStringConverter's True/False list. The getter assigns to
    ''' the property name, which VB returns as the result when Get ends.
    ''' </summary>
    <Category("1. Others:")> _
    <TypeConverter(GetType(BooleanStringConverter))> _
    Public Property TotalTime() As String
        Get
            TotalTime = My.Settings.blnPort2TT
        End Get
        Set(ByVal value As String)
            My.Settings.blnPort2TT = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue only drives the grid's bold display and its Reset command. It is never written
    ''' to strBaudRate2, so the first value shown is whatever the settings already hold.
    ''' </summary>
    <Category("2. Port-Setting:")> _
   <Description("[9600]")> _
   <DefaultValue("9600")> _
    <TypeConverter(GetType(BaudrateStringConverter))> _
    Public Property BaudRate() As String
        Get
            BaudRate = My.Settings.strBaudRate2
        End Get
        Set(ByVal value As String)
            My.Settings.strBaudRate2 = value
        End Set
    End Property
    ''' <summary>
    ''' Because the list is exclusive, the grid renders a non-editable drop-down, and a typed rate
    ''' such as 38400 cannot be entered there. Code can still assign any string to BaudRate.
    ''' </summary>
    Public Class BaudrateStringConverter
        Inherits StringConverter
        ''' <summary>
        ''' Each converter instance holds one collection and returns it unchanged on every call.
        ''' </summary>
        Private BaudRates As New TypeConverter.StandardValuesCollection(New String() {"1200", "2400", "4800", "9600", "19200"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return BaudRates
        End Function

        ''' <summary>
        ''' True makes the standard values the only entries the grid accepts.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        ''' <summary>
        ''' True tells the grid that a list exists at all; without it, no drop-down is shown.
        ''' </summary>
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The choices are the literal names vbCr and vbCrLf, not carriage-return characters, so
    ''' whatever reads strNewLine2 must map the name to the actual line ending.
    ''' </summary>
    <Category("2. Port-Setting:")> _
 <Description("[vbCr]")> _
 <DefaultValue("vbCr")> _
  <TypeConverter(GetType(NewLineStringConverter))> _
    Public Property [NewLine]() As String
        Get
            [NewLine] = My.Settings.strNewLine2
        End Get
        Set(ByVal value As String)
            My.Settings.strNewLine2 = value
        End Set
    End Property
    Public Class NewLineStringConverter
        Inherits StringConverter
        Private [NewLine] As New TypeConverter.StandardValuesCollection(New String() {"vbCr", "vbCrLf"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return [NewLine]
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' The four choices spell the members of System.IO.Ports.Handshake exactly, so a stored value
    ''' such as RequestToSend can be turned into that enum by name.
    ''' </summary>
    <Category("2. Port-Setting:")> _
<Description("[None]")> _
<DefaultValue("None")> _
<TypeConverter(GetType(HandshakeStringConverter))> _
    Public Property [Handshake]() As String
        Get
            [Handshake] = My.Settings.strHandshake2
        End Get
        Set(ByVal value As String)
            My.Settings.strHandshake2 = value
        End Set
    End Property
    Public Class HandshakeStringConverter
        Inherits StringConverter
        Private [NewLine] As New TypeConverter.StandardValuesCollection(New String() {"None", "RequestToSend", "RequestToSendXOnXOff", "XOnXOff"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return [NewLine]
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

    ''' <summary>
    ''' As with Handshake, the five names match System.IO.Ports.Parity members, for example Mark or
    ''' Space.
    ''' </summary>
    <Category("2. Port-Setting:")> _
<Description("[None]")> _
<DefaultValue("None")> _
<TypeConverter(GetType(ParityStringConverter))> _
    Public Property [Parity]() As String
        Get
            [Parity] = My.Settings.strParity2
        End Get
        Set(ByVal value As String)
            My.Settings.strParity2 = value
        End Set
    End Property
    Public Class ParityStringConverter
        Inherits StringConverter
        Private [NewLine] As New TypeConverter.StandardValuesCollection(New String() {"None", "Odd", "Even", "Mark", "Space"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return [NewLine]
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class


    ''' <summary>
    ''' No converter is attached, so the grid uses its integer editor and accepts any Int32. The
    ''' range the port will accept is not checked here.
    ''' </summary>
    <Category("2. Port-Setting:")> _
<Description("[1]")> _
<DefaultValue(1)> _
    Public Property StopBits() As Integer
        Get
            Return My.Settings.intStopBits2
        End Get
        Set(ByVal value As Integer)
            My.Settings.intStopBits2 = value
        End Set
    End Property

    ''' <summary>
    ''' Like StopBits, this is a plain, unchecked integer whose grid default is 8.
    ''' </summary>
    <Category("2. Port-Setting:")> _
<Description("[8]")> _
<DefaultValue(8)> _
    Public Property DataBits() As Integer
        Get
            Return My.Settings.intDataBits2
        End Get
        Set(ByVal value As Integer)
            My.Settings.intDataBits2 = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string, so any text can be entered. -1 is the value SerialPort uses as
    ''' InfiniteTimeout, and turning the text into a number is left to whatever reads
    ''' strReadTimeout2.
    ''' </summary>
    <Category("2. Port-Setting:")> _
<Description("[-1]")> _
<DefaultValue("-1")> _
Public Property ReadTimeout() As String
        Get
            Return My.Settings.strReadTimeout2
        End Get
        Set(ByVal value As String)
            My.Settings.strReadTimeout2 = value
        End Set
    End Property

    ''' <summary>
    ''' Channel2 through Channel9 each store one TimingChannelIntStringConverter choice in the
    ''' setting with the same digit, for example Channel5 in strT2C5.
    ''' </summary>
    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel2() As String
        Get
            Return My.Settings.strT2C2
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C2 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel3() As String
        Get
            Return My.Settings.strT2C3
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C3 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel4() As String
        Get
            Return My.Settings.strT2C4
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C4 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel5() As String
        Get
            Return My.Settings.strT2C5
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C5 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel6() As String
        Get
            Return My.Settings.strT2C6
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C6 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel7() As String
        Get
            Return My.Settings.strT2C7
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C7 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel8() As String
        Get
            Return My.Settings.strT2C8
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C8 = value
        End Set
    End Property

    <Category("3. Channels:")> _
<TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Channel9() As String
        Get
            Return My.Settings.strT2C9
        End Get
        Set(ByVal value As String)
            My.Settings.strT2C9 = value
        End Set
    End Property


    ''' <summary>
    ''' Offers an empty entry plus STA and FIN as an exclusive drop-down, built the same way as the
    ''' other converters.
    ''' </summary>
    Public Class TimingChannelStaFinStringConverter
        Inherits StringConverter
        Private Chanel As New TypeConverter.StandardValuesCollection(New String() {"", "STA", "FIN"})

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
    ''' Shared by every Channel property. The leading empty string lets a channel be set back to
    ''' blank, and I1 to I3 are the other choices.
    ''' </summary>
    Public Class TimingChannelIntStringConverter
        Inherits StringConverter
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
    ''' Backs TotalTime with the text True or False instead of a Boolean editor, keeping the
    ''' property typed as String.
    ''' </summary>
    Public Class BooleanStringConverter
        Inherits StringConverter

        Private chanel As New TypeConverter.StandardValuesCollection(New String() {"True", "False"})

        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return chanel
        End Function

        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function

        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class

End Class
