Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.CodeDom

''' <summary>
''' Each property exposes one port-1 setting to a property grid by reading and writing the matching
''' My.Settings entry directly. The attached converters limit what the grid offers, but the setters
''' themselves check nothing, so code that assigns a property can store any value. Nothing here
''' saves the settings, so a change stays in memory until saved elsewhere.
''' </summary>
Public Class clsSetPort1
    ''' <summary>
    ''' The numbered category names "1.", "2." and "3." make the grid's alphabetical category sort
    ''' show the groups in this order.
    ''' </summary>
    <Category("1. Others:"), _
       TypeConverter(GetType(BooleanStringConverter))> _
    Public Property TotalTime() As String
        Get
            ' The stored setting passes through CBool, and the String return type turns the result
            ' into "True" or "False". Those are the two values BooleanStringConverter offers, so
            ' the grid's drop-down matches what the getter returns.
            Return CBool(My.Settings.blnPort1TT)
        End Get
        Set(ByVal value As String)
            ' The text goes through VB's string-to-Boolean conversion. "True" and "False" from the
            ' drop-down always convert, but text it can't read throws an InvalidCastException
            ' instead of being stored.
            My.Settings.blnPort1TT = CBool(value)
        End Set
    End Property
    ''' <summary>
    ''' DefaultValue must have the same type and text as the property (String "9600"), so the grid
    ''' can tell when the value differs from the default, show it in bold, and enable Reset. The
    ''' Description repeats that default in brackets in the help pane.
    ''' </summary>
    <Category("2. Port-Setting:"), _
       DefaultValue("9600"), _
       Description("[9600]"), _
       TypeConverter(GetType(BaudrateStringConverter))> _
    Public Property BaudRate() As String
        Get
            Return My.Settings.strBaudRate1
        End Get
        Set(ByVal value As String)
            My.Settings.strBaudRate1 = value
        End Set
    End Property
    ''' <summary>
    ''' The value is stored as the literal text "vbCr" or "vbCrLf", not as the line-break characters
    ''' themselves. Whatever reads strNewLine1 gets one of those two names when the grid set it.
    ''' </summary>
    <Category("2. Port-Setting:"), _
       DefaultValue("vbCr"), _
       Description("[vbCr]"), _
       TypeConverter(GetType(NewLineStringConverter))> _
    Public Property NewLine() As String
        Get
            Return My.Settings.strNewLine1
        End Get
        Set(ByVal value As String)
            My.Settings.strNewLine1 = value
        End Set
    End Property
    ''' <summary>
    ''' The four offered strings are exactly the member names of System.IO.Ports.Handshake, and
    ''' "None" is the stated default.
    ''' </summary>
    <Category("2. Port-Setting:"), _
       DefaultValue("None"), _
       Description("[None]"), _
       TypeConverter(GetType(HandshakeStringConverter))> _
    Public Property Handshake() As String
        Get
            Return My.Settings.strHandshake1
        End Get
        Set(ByVal value As String)
            My.Settings.strHandshake1 = value
        End Set
    End Property
    ''' <summary>
    ''' The five offered strings are exactly the member names of System.IO.Ports.Parity.
    ''' </summary>
    <Category("2. Port-Setting:"), _
       DefaultValue("None"), _
       Description("[None]"), _
       TypeConverter(GetType(ParityStringConverter))> _
    Public Property Parity() As String
        Get
            Return My.Settings.strParity1
        End Get
        Set(ByVal value As String)
            My.Settings.strParity1 = value
        End Set
    End Property
    ''' <summary>
    ''' StopBits and DataBits are Integers with no converter, so the grid uses its standard integer
    ''' editing and accepts any Int32. No range check against what a serial port allows happens
    ''' here, and DefaultValue is given as an Integer to match the property type.
    ''' </summary>
    <Category("2. Port-Setting:"), _
        Description("[1]"), _
        DefaultValue(1)> _
     Public Property StopBits() As Integer
        Get
            Return My.Settings.intStopBits1
        End Get
        Set(ByVal value As Integer)
            My.Settings.intStopBits1 = value
        End Set
    End Property
    <Category("2. Port-Setting:"), _
        Description("[8]"), _
        DefaultValue(8)> _
     Public Property DataBits() As Integer
        Get
            Return My.Settings.intDataBits1
        End Get
        Set(ByVal value As Integer)
            My.Settings.intDataBits1 = value
        End Set
    End Property
    ''' <summary>
    ''' ReadTimeout is kept as a String with default "-1", the value System.IO.Ports.SerialPort uses
    ''' for an infinite timeout. No converter limits it, so any text can be entered and stored.
    ''' </summary>
    <Category("2. Port-Setting:"), _
        Description("[-1]"), _
        DefaultValue("-1")> _
     Public Property ReadTimeout() As String
        Get
            Return My.Settings.strReadTimeout1
        End Get
        Set(ByVal value As String)
            My.Settings.strReadTimeout1 = value
        End Set
    End Property
    ''' <summary>
    ''' Channel0 can only be empty or "STA" through the grid.
    ''' </summary>
    <Category("3. Channels:"), _
    TypeConverter(GetType(TimingChannelStaStringConverter))> _
    Public Property Channel0() As String
        Get
            Return My.Settings.strT1C0
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C0 = value
        End Set
    End Property
    ''' <summary>
    ''' Channel1 can only be empty or "FIN" through the grid.
    ''' </summary>
    <Category("3. Channels:"), _
      TypeConverter(GetType(TimingChannelFinStringConverter))> _
    Public Property Channel1() As String
        Get
            Return My.Settings.strT1C1
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C1 = value
        End Set
    End Property
    ''' <summary>
    ''' Channels 2 to 9 all share TimingChannelIntStringConverter, so each can be empty, "I1", "I2"
    ''' or "I3". Nothing here stops two channels from getting the same value.
    ''' </summary>
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel2() As String
        Get
            Return My.Settings.strT1C2
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C2 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel3() As String
        Get
            Return My.Settings.strT1C3
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C3 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel4() As String
        Get
            Return My.Settings.strT1C4
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C4 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel5() As String
        Get
            Return My.Settings.strT1C5
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C5 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel6() As String
        Get
            Return My.Settings.strT1C6
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C6 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel7() As String
        Get
            Return My.Settings.strT1C7
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C7 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel8() As String
        Get
            Return My.Settings.strT1C8
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C8 = value
        End Set
    End Property
    <Category("3. Channels:"), _
        TypeConverter(GetType(TimingChannelIntStringConverter))> _
     Public Property Channel9() As String
        Get
            Return My.Settings.strT1C9
        End Get
        Set(ByVal value As String)
            My.Settings.strT1C9 = value
        End Set
    End Property

    ''' <summary>
    ''' The grid shows a drop-down for a property when its converter reports standard values as
    ''' supported, and limits it to the listed entries when they are reported exclusive. All of the
    ''' converters below return True for both, so each property that uses one can be set only from
    ''' its fixed list through the grid.
    ''' </summary>
    Public Class BaudrateStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' The list is built once per converter instance and returned as is on every call. Its
        ''' order is the order of the drop-down.
        ''' </summary>
        Dim BaudRates As New StandardValuesCollection(New String() {"1200", "2400", "4800", "9600", "19200"})
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return BaudRates
        End Function
        ''' <summary>
        ''' With True, the grid won't accept typed text outside BaudRates. A baud rate not in this
        ''' array can't be chosen until it is added here.
        ''' </summary>
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    ''' <summary>
    ''' Offers the two names "vbCr" and "vbCrLf", matching the DefaultValue text on the NewLine
    ''' property.
    ''' </summary>
    Public Class NewLineStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        Dim NewLine As New StandardValuesCollection(New String() {"vbCr", "vbCrLf"})
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return NewLine
        End Function
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    Public Class HandshakeStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' The field is named NewLine, but in this converter it holds the handshake names.
        ''' </summary>
        Dim NewLine As New StandardValuesCollection(New String() {"None", "RequestToSend", "RequestToSendXOnXOff", "XOnXOff"})
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return NewLine
        End Function
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    Public Class ParityStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' The field is again named NewLine, but here it holds the parity names.
        ''' </summary>
        Dim NewLine As New StandardValuesCollection(New String() {"None", "Odd", "Even", "Mark", "Space"})
        Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
            Return NewLine
        End Function
        Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
        Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            Return True
        End Function
    End Class
    Public Class TimingChannelStaStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' The empty string comes first so the grid can clear a channel assignment, and an empty
        ''' value is a valid choice alongside "STA".
        ''' </summary>
        Dim Chanel As New StandardValuesCollection(New String() {"", "STA"})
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
    Public Class TimingChannelFinStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' Offers only the empty string or "FIN", for Channel1.
        ''' </summary>
        Dim Chanel As New StandardValuesCollection(New String() {"", "FIN"})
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
    Public Class TimingChannelIntStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' Offers the empty string plus "I1", "I2" and "I3", for Channels 2 to 9.
        ''' </summary>
        Dim Chanel As New StandardValuesCollection(New String() {"", "I1", "I2", "I3"})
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
    Public Class BooleanStringConverter 'needed for input-field in property-grid
        Inherits StringConverter
        ''' <summary>
        ''' The entries are the exact strings that CBool accepts and that the TotalTime getter
        ''' produces, so the getter, setter and drop-down agree.
        ''' </summary>
        Dim chanel As New StandardValuesCollection(New String() {"True", "False"})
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
