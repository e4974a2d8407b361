' Exposes the serial-port and timing-channel configuration as string and integer properties that a
' PropertyGrid can edit. Each property reads and writes one My.Settings entry directly, so the
' grid and any code reading My.Settings see the same value with no copy in between. Category
' attributes group the properties into Port-1, Port-2 and USB sections. The TypeConverter classes
' at the end of the file turn most properties into closed drop-down lists. Option Strict Off lets
' property types differ from the settings entries' types, with conversions done at run time rather
' than checked at compile time.
Option Strict Off
Imports System.ComponentModel

''' <summary>
''' Holds no state of its own, so every instance edits the same application settings; assigning an
''' instance to a PropertyGrid's SelectedObject is enough to edit the stored configuration.
''' </summary>
Public Class clsTimeSettings

    ''' <summary>
    ''' Only one device is offered and the list is exclusive, so grid edits can only pick that
    ''' entry; code calling the setter is not limited by the converter.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
   <TypeConverter(GetType(TimingDeviceStringConverter))>
    Public Property TimingDevice_1 As String
        Get
            ' Read from My.Settings on every call, so a change made elsewhere in the program shows
            ' up the next time the grid refreshes.
            Return My.Settings.strDeviceTiming1
        End Get
        Set(value As String)
            ' Changes only the in-memory settings; the value reaches the user's settings file only
            ' when My.Settings is saved.
            My.Settings.strDeviceTiming1 = value
        End Set
    End Property

    ''' <summary>
    ''' No converter, so the grid shows a plain text box and accepts any port name, including one
    ''' that does not exist on the machine.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    Public Property Port_1 As String
        Get
            Return My.Settings.strCom1
        End Get
        Set(value As String)
            My.Settings.strCom1 = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as text such as "9600"; the exclusive list keeps grid edits to the five rates from
    ''' 1200 to 19200, and whatever consumes the value must parse the string into a number.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(BaudrateStringConverter))>
    Public Property BaudRate_1 As String
        Get
            Return My.Settings.strBaudRate1
        End Get
        Set(value As String)
            My.Settings.strBaudRate1 = value
        End Set
    End Property

    ''' <summary>
    ''' DefaultValue only affects the grid: a value other than "vbCr" is drawn in bold, and Reset
    ''' returns it to "vbCr"; it does not set the initial setting. The stored text is the name
    ''' "vbCr" or "vbCrLf", not the line-ending characters, so a reader has to map the name to the
    ''' real terminator.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue("vbCr")> _
    <TypeConverter(GetType(NewLineStringConverter))>
    Public Property NewLine_1 As String
        Get
            Return My.Settings.strNewLine1
        End Get
        Set(value As String)
            My.Settings.strNewLine1 = value
        End Set
    End Property

    ''' <summary>
    ''' Backs the port-1 handshake setting although the name carries no port number; the offered
    ''' entries spell members of System.IO.Ports.Handshake, so text such as "RequestToSend" can be
    ''' parsed into that enum.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue("None")> _
    <TypeConverter(GetType(HandshakeStringConverter))> _
    Public Property Handshake() As String
        Get
            Return My.Settings.strHandshake1
        End Get
        Set(value As String)
            My.Settings.strHandshake1 = value
        End Set
    End Property

    ''' <summary>
    ''' Offers exactly the member names of System.IO.Ports.Parity, so "Odd" or "Mark" parses into
    ''' that enum; with DefaultValue("None"), any other choice appears bold in the grid.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue("None")> _
    <TypeConverter(GetType(ParityStringConverter))> _
    Public Property Parity() As String
        Get
            Return My.Settings.strParity1
        End Get
        Set(value As String)
            My.Settings.strParity1 = value
        End Set
    End Property

    ''' <summary>
    ''' Integer property with no converter, so the grid's built-in integer handling rejects
    ''' non-numeric text but accepts any whole number; no range is checked here.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue(1)> _
    Public Property StopBits() As Integer
        Get
            Return My.Settings.intStopBits1
        End Get
        Set(value As Integer)
            My.Settings.intStopBits1 = value
        End Set
    End Property

    ''' <summary>
    ''' The default of 8 is only the grid's reference for bold display and Reset; as with stop bits,
    ''' no range is checked on what is entered.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue(8)> _
    Public Property DataBits() As Integer
        Get
            Return My.Settings.intDataBits1
        End Get
        Set(value As Integer)
            My.Settings.intDataBits1 = value
        End Set
    End Property

    ''' <summary>
    ''' Kept as a string with default "-1", the value SerialPort uses for an infinite timeout; with
    ''' no converter any text can be typed, so conversion to a number must happen where the value is
    ''' read.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <DefaultValue("-1")> _
    Public Property ReadTimeout() As String
        Get
            Return My.Settings.strReadTimeout1
        End Get
        Set(value As String)
            My.Settings.strReadTimeout1 = value
        End Set
    End Property

    ''' <summary>
    ''' Channels 0 and 1 of port 1 use the STA/FIN list, while channels 2 to 9 use the I1 to I3
    ''' list; both lists start with an empty entry, so a channel can be set back to an empty string.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelStaFinStringConverter))> _
    Public Property Time1Chanel0() As String
        Get
            Return My.Settings.strT1C0
        End Get
        Set(value As String)
            My.Settings.strT1C0 = value
        End Set
    End Property
    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelStaFinStringConverter))> _
    Public Property Time1Chanel1() As String
        Get
            Return My.Settings.strT1C1
        End Get
        Set(value As String)
            My.Settings.strT1C1 = value
        End Set
    End Property

    ''' <summary>
    ''' Each of channels 2 to 9 is set independently, so two channels may hold the same entry, for
    ''' example both "I1"; nothing here rejects duplicates.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel2() As String
        Get
            Return My.Settings.strT1C2
        End Get
        Set(value As String)
            My.Settings.strT1C2 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel3() As String
        Get
            Return My.Settings.strT1C3
        End Get
        Set(value As String)
            My.Settings.strT1C3 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel4() As String
        Get
            Return My.Settings.strT1C4
        End Get
        Set(value As String)
            My.Settings.strT1C4 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel5() As String
        Get
            Return My.Settings.strT1C5
        End Get
        Set(value As String)
            My.Settings.strT1C5 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel6() As String
        Get
            Return My.Settings.strT1C6
        End Get
        Set(value As String)
            My.Settings.strT1C6 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel7() As String
        Get
            Return My.Settings.strT1C7
        End Get
        Set(value As String)
            My.Settings.strT1C7 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel8() As String
        Get
            Return My.Settings.strT1C8
        End Get
        Set(value As String)
            My.Settings.strT1C8 = value
        End Set
    End Property

    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time1Chanel9() As String
        Get
            Return My.Settings.strT1C9
        End Get
        Set(value As String)
            My.Settings.strT1C9 = value
        End Set
    End Property

    ''' <summary>
    ''' The property is String while the converter offers "True" and "False". If the underlying
    ''' setting is Boolean, Option Strict Off converts in both directions: a stored True is shown as
    ''' "True", and choosing "False" stores False.
    ''' </summary>
    <CategoryAttribute("Port-1: [RS232]")> _
    <TypeConverter(GetType(BooleanStringConverter))>
    Public Property TotalTime_1() As String
        Get
            Return My.Settings.blnPort1TT
        End Get
        Set(value As String)
            My.Settings.blnPort1TT = value
        End Set
    End Property


    ' Port -2

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingDeviceStringConverter))>
    Public Property TimingDevice_2 As String
        Get
            Return My.Settings.strDeviceTiming2
        End Get
        Set(value As String)
            My.Settings.strDeviceTiming2 = value
        End Set
    End Property

    ''' <summary>
    ''' Port 2 mirrors port 1's device, port, baud rate and line ending, but its channel properties
    ''' start at 2, and no handshake, parity, stop-bit, data-bit or timeout properties are exposed
    ''' for it in this class.
    ''' </summary>
    <CategoryAttribute("Port-2: [RS232]")> _
    Public Property Port_2 As String
        Get
            Return My.Settings.strCom2
        End Get
        Set(value As String)
            My.Settings.strCom2 = value
        End Set
    End Property

    ''' <summary>
    ''' Shares BaudrateStringConverter with port 1, so changing that list changes the choices for
    ''' both ports.
    ''' </summary>
    <CategoryAttribute("Port-2: [RS232]")> _
   <TypeConverter(GetType(BaudrateStringConverter))>
    Public Property BautRate_2 As String
        Get
            Return My.Settings.strBaudRate2
        End Get
        Set(value As String)
            My.Settings.strBaudRate2 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <DefaultValue("vbCr")> _
    <TypeConverter(GetType(NewLineStringConverter))>
    Public Property NewLine_2 As String
        Get
            Return My.Settings.strNewLine2
        End Get
        Set(value As String)
            My.Settings.strNewLine2 = value
        End Set
    End Property

    ''' <summary>
    ''' Port 2's channels 2 to 9 all use the I1 to I3 list, so none of its channels can be given STA
    ''' or FIN through the grid.
    ''' </summary>
    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel2() As String
        Get
            Return My.Settings.strT2C2
        End Get
        Set(value As String)
            My.Settings.strT2C2 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel3() As String
        Get
            Return My.Settings.strT2C3
        End Get
        Set(value As String)
            My.Settings.strT2C3 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel4() As String
        Get
            Return My.Settings.strT2C4
        End Get
        Set(value As String)
            My.Settings.strT2C4 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel5() As String
        Get
            Return My.Settings.strT2C5
        End Get
        Set(value As String)
            My.Settings.strT2C5 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel6() As String
        Get
            Return My.Settings.strT2C6
        End Get
        Set(value As String)
            My.Settings.strT2C6 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel7() As String
        Get
            Return My.Settings.strT2C7
        End Get
        Set(value As String)
            My.Settings.strT2C7 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel8() As String
        Get
            Return My.Settings.strT2C8
        End Get
        Set(value As String)
            My.Settings.strT2C8 = value
        End Set
    End Property

    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property Time2Chanel9() As String
        Get
            Return My.Settings.strT2C9
        End Get
        Set(value As String)
            My.Settings.strT2C9 = value
        End Set
    End Property
    ''' <summary>
    ''' Same String-over-setting pattern as TotalTime_1, backed by a separate setting so ports 1 and
    ''' 2 keep independent values.
    ''' </summary>
    <CategoryAttribute("Port-2: [RS232]")> _
    <TypeConverter(GetType(BooleanStringConverter))>
    Public Property TotalTime_2() As String
        Get
            Return My.Settings.blnPort2TT
        End Get
        Set(value As String)
            My.Settings.blnPort2TT = value
        End Set
    End Property


    ' USB

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelStaFinStringConverter))> _
    Public Property TimyChanel0() As String
        Get
            ' USB channels follow the port-1 channel layout: channels 0 and 1 take STA or FIN, and
            ' the rest take I1 to I3, all under the "USB:" category with no connection properties.
            Return My.Settings.strTuC0
        End Get
        Set(value As String)
            My.Settings.strTuC0 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelStaFinStringConverter))> _
    Public Property TimyChanel1() As String
        Get
            Return My.Settings.strTuC1
        End Get
        Set(value As String)
            My.Settings.strTuC1 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel2() As String
        Get
            Return My.Settings.strTuC2
        End Get
        Set(value As String)
            My.Settings.strTuC2 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel3() As String
        Get
            Return My.Settings.strTuC3
        End Get
        Set(value As String)
            My.Settings.strTuC3 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel4() As String
        Get
            Return My.Settings.strTuC4
        End Get
        Set(value As String)
            My.Settings.strTuC4 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel5() As String
        Get
            Return My.Settings.strTuC5
        End Get
        Set(value As String)
            My.Settings.strTuC5 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel6() As String
        Get
            Return My.Settings.strTuC6
        End Get
        Set(value As String)
            My.Settings.strTuC6 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel7() As String
        Get
            Return My.Settings.strTuC7
        End Get
        Set(value As String)
            My.Settings.strTuC7 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel8() As String
        Get
            Return My.Settings.strTuC8
        End Get
        Set(value As String)
            My.Settings.strTuC8 = value
        End Set
    End Property

    <CategoryAttribute("USB:")> _
    <TypeConverter(GetType(TimingChannelIntStringConverter))> _
    Public Property TimyChanel9() As String
        Get
            Return My.Settings.strTuC9
        End Get
        Set(value As String)
            My.Settings.strTuC9 = value
        End Set
    End Property

End Class

''' <summary>
''' Every converter below follows one pattern. GetStandardValuesSupported returning True makes the
''' grid show a drop-down. GetStandardValuesExclusive returning True closes the list so free text
''' cannot be typed. GetStandardValues supplies the entries. Inheriting StringConverter means the
''' displayed text is passed through unchanged as the property value.
''' </summary>
Public Class TimingDeviceStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' The collection is built per converter instance; TypeDescriptor creates the converter from
    ''' the TypeConverter attribute, so the list is fixed once the instance exists.
    ''' </summary>
    Dim TimingDevice As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"ALGE TDC 800x"})

    ''' <summary>
    ''' Ignores context, so every property using this converter gets the same list whichever port it
    ''' belongs to.
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return TimingDevice
    End Function

    ''' <summary>
    ''' True keeps grid edits inside the list; a stored value outside the list is still displayed,
    ''' but the user can only replace it with a listed entry.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class BaudrateStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' Five rates only; adding a rate here offers it for both ports at once, since both baud rate
    ''' properties use this converter.
    ''' </summary>
    Dim BaudRates As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"1200", "2400", "4800", "9600", "19200"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return BaudRates
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class NewLineStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' The entries are names of Visual Basic constants kept as text, matching the "vbCr" default on
    ''' both NewLine properties.
    ''' </summary>
    Dim NewLine As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"vbCr", "vbCrLf"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return NewLine
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class HandshakeStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' The field is named NewLine but holds the handshake modes, in the order they appear in the
    ''' drop-down.
    ''' </summary>
    Dim NewLine As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"None", "RequestToSend", "RequestToSendXOnXOff", "XOnXOff"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return NewLine
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class ParityStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' Parity modes in drop-down order; the field name repeats the one in the new-line converter,
    ''' but each converter owns a separate collection.
    ''' </summary>
    Dim NewLine As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"None", "Odd", "Even", "Mark", "Space"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return NewLine
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class TimingChannelIntStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' The first entry is the empty string, so picking it stores "" rather than Nothing; the other
    ''' entries are stored verbatim as text.
    ''' </summary>
    Dim Chanel As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"", "I1", "I2", "I3"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return Chanel
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class TimingChannelStaFinStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' Used by channels 0 and 1 of port 1 and of the USB group; the empty entry comes first, then
    ''' "STA" and "FIN".
    ''' </summary>
    Dim Chanel As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"", "STA", "FIN"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return Chanel
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class

Public Class BooleanStringConverter
    Inherits StringConverter

    ''' <summary>
    ''' String entries rather than Booleans, because the properties using this converter are typed
    ''' as String; "True" and "False" are the text forms that VB produces and accepts when
    ''' converting a Boolean.
    ''' </summary>
    Dim chanel As New System.ComponentModel.TypeConverter.StandardValuesCollection(New String() {"True", "False"})

    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Return chanel
    End Function

    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

End Class
