Option Strict On
Option Explicit On

Namespace My

    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "17.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnFisLiveConn() As Boolean
            Get
                Return CType(Me("blnFisLiveConn"),Boolean)
            End Get
            Set
                Me("blnFisLiveConn") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnLicensed() As Boolean
            Get
                Return CType(Me("blnLicensed"),Boolean)
            End Get
            Set
                Me("blnLicensed") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnPenCalc() As Boolean
            Get
                Return CType(Me("blnPenCalc"),Boolean)
            End Get
            Set
                Me("blnPenCalc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnPort1TT() As Boolean
            Get
                Return CType(Me("blnPort1TT"),Boolean)
            End Get
            Set
                Me("blnPort1TT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnPort2TT() As Boolean
            Get
                Return CType(Me("blnPort2TT"),Boolean)
            End Get
            Set
                Me("blnPort2TT") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnPreRun2() As Boolean
            Get
                Return CType(Me("blnPreRun2"),Boolean)
            End Get
            Set
                Me("blnPreRun2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnPreRun3() As Boolean
            Get
                Return CType(Me("blnPreRun3"),Boolean)
            End Get
            Set
                Me("blnPreRun3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnRaceSaved() As Boolean
            Get
                Return CType(Me("blnRaceSaved"),Boolean)
            End Get
            Set
                Me("blnRaceSaved") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnRun2() As Boolean
            Get
                Return CType(Me("blnRun2"),Boolean)
            End Get
            Set
                Me("blnRun2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnRun3() As Boolean
            Get
                Return CType(Me("blnRun3"),Boolean)
            End Get
            Set
                Me("blnRun3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property blnZebraDesign() As Boolean
            Get
                Return CType(Me("blnZebraDesign"),Boolean)
            End Get
            Set
                Me("blnZebraDesign") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Provider=Microsoft.ACE.OLEDB.12.0;Data Source=|DataDirectory|\SpoRes.accdb")>  _
        Public Property connStr() As String
            Get
                Return CType(Me("connStr"),String)
            End Get
            Set
                Me("connStr") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2000-01-01")>  _
        Public Property datDate() As Date
            Get
                Return CType(Me("datDate"),Date)
            End Get
            Set
                Me("datDate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblAdder() As Double
            Get
                Return CType(Me("dblAdder"),Double)
            End Get
            Set
                Me("dblAdder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblBest5Fin() As Double
            Get
                Return CType(Me("dblBest5Fin"),Double)
            End Get
            Set
                Me("dblBest5Fin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblBest5Start() As Double
            Get
                Return CType(Me("dblBest5Start"),Double)
            End Get
            Set
                Me("dblBest5Start") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblFValue() As Double
            Get
                Return CType(Me("dblFValue"),Double)
            End Get
            Set
                Me("dblFValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPenAppl() As Double
            Get
                Return CType(Me("dblPenAppl"),Double)
            End Get
            Set
                Me("dblPenAppl") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPenCalculated() As Double
            Get
                Return CType(Me("dblPenCalculated"),Double)
            End Get
            Set
                Me("dblPenCalculated") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPenCalculation() As Double
            Get
                Return CType(Me("dblPenCalculation"),Double)
            End Get
            Set
                Me("dblPenCalculation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPenMax() As Double
            Get
                Return CType(Me("dblPenMax"),Double)
            End Get
            Set
                Me("dblPenMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPenMin() As Double
            Get
                Return CType(Me("dblPenMin"),Double)
            End Get
            Set
                Me("dblPenMin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblPtsMax() As Double
            Get
                Return CType(Me("dblPtsMax"),Double)
            End Get
            Set
                Me("dblPtsMax") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblRacePts() As Double
            Get
                Return CType(Me("dblRacePts"),Double)
            End Get
            Set
                Me("dblRacePts") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property dblZValue() As Double
            Get
                Return CType(Me("dblZValue"),Double)
            End Get
            Set
                Me("dblZValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intBottomBorder() As Integer
            Get
                Return CType(Me("intBottomBorder"),Integer)
            End Get
            Set
                Me("intBottomBorder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intBottomLogoHeight() As Integer
            Get
                Return CType(Me("intBottomLogoHeight"),Integer)
            End Get
            Set
                Me("intBottomLogoHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property intDataBits1() As Integer
            Get
                Return CType(Me("intDataBits1"),Integer)
            End Get
            Set
                Me("intDataBits1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property intDataBits2() As Integer
            Get
                Return CType(Me("intDataBits2"),Integer)
            End Get
            Set
                Me("intDataBits2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property intDataBitsSB() As Integer
            Get
                Return CType(Me("intDataBitsSB"),Integer)
            End Get
            Set
                Me("intDataBitsSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intFisSequence() As Integer
            Get
                Return CType(Me("intFisSequence"),Integer)
            End Get
            Set
                Me("intFisSequence") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intIntermediate() As Integer
            Get
                Return CType(Me("intIntermediate"),Integer)
            End Get
            Set
                Me("intIntermediate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intLeftLogoWidth() As Integer
            Get
                Return CType(Me("intLeftLogoWidth"),Integer)
            End Get
            Set
                Me("intLeftLogoWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property intPenDiv() As Integer
            Get
                Return CType(Me("intPenDiv"),Integer)
            End Get
            Set
                Me("intPenDiv") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intRaceLevel() As Integer
            Get
                Return CType(Me("intRaceLevel"),Integer)
            End Get
            Set
                Me("intRaceLevel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intRightLeftLogoHeight() As Integer
            Get
                Return CType(Me("intRightLeftLogoHeight"),Integer)
            End Get
            Set
                Me("intRightLeftLogoHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intRightLogoWidth() As Integer
            Get
                Return CType(Me("intRightLogoWidth"),Integer)
            End Get
            Set
                Me("intRightLogoWidth") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intRun() As Integer
            Get
                Return CType(Me("intRun"),Integer)
            End Get
            Set
                Me("intRun") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intRun2Reverse() As Integer
            Get
                Return CType(Me("intRun2Reverse"),Integer)
            End Get
            Set
                Me("intRun2Reverse") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property intScrollTime() As Integer
            Get
                Return CType(Me("intScrollTime"),Integer)
            End Get
            Set
                Me("intScrollTime") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("150")>  _
        Public Property intSplitCurrent() As Integer
            Get
                Return CType(Me("intSplitCurrent"),Integer)
            End Get
            Set
                Me("intSplitCurrent") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
        Public Property intSplitTimComp() As Integer
            Get
                Return CType(Me("intSplitTimComp"),Integer)
            End Get
            Set
                Me("intSplitTimComp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intStopBits1() As Integer
            Get
                Return CType(Me("intStopBits1"),Integer)
            End Get
            Set
                Me("intStopBits1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intStopBits2() As Integer
            Get
                Return CType(Me("intStopBits2"),Integer)
            End Get
            Set
                Me("intStopBits2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property intStopBitsSB() As Integer
            Get
                Return CType(Me("intStopBitsSB"),Integer)
            End Get
            Set
                Me("intStopBitsSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intTopBorder() As Integer
            Get
                Return CType(Me("intTopBorder"),Integer)
            End Get
            Set
                Me("intTopBorder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property intTopLogoHeight() As Integer
            Get
                Return CType(Me("intTopLogoHeight"),Integer)
            End Get
            Set
                Me("intTopLogoHeight") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property lngFileID() As Long
            Get
                Return CType(Me("lngFileID"),Long)
            End Get
            Set
                Me("lngFileID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9600")>  _
        Public Property strBaudRate1() As String
            Get
                Return CType(Me("strBaudRate1"),String)
            End Get
            Set
                Me("strBaudRate1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9600")>  _
        Public Property strBaudRate2() As String
            Get
                Return CType(Me("strBaudRate2"),String)
            End Get
            Set
                Me("strBaudRate2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2400")>  _
        Public Property strBaudRateSB() As String
            Get
                Return CType(Me("strBaudRateSB"),String)
            End Get
            Set
                Me("strBaudRateSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strBottomLogo() As String
            Get
                Return CType(Me("strBottomLogo"),String)
            End Get
            Set
                Me("strBottomLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strCom1() As String
            Get
                Return CType(Me("strCom1"),String)
            End Get
            Set
                Me("strCom1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strCom2() As String
            Get
                Return CType(Me("strCom2"),String)
            End Get
            Set
                Me("strCom2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strCompCodex() As String
            Get
                Return CType(Me("strCompCodex"),String)
            End Get
            Set
                Me("strCompCodex") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strComSB() As String
            Get
                Return CType(Me("strComSB"),String)
            End Get
            Set
                Me("strComSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("NOTHING")>  _
        Public Property strDataPath() As String
            Get
                Return CType(Me("strDataPath"),String)
            End Get
            Set
                Me("strDataPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Not Used")>  _
        Public Property strDeviceSB() As String
            Get
                Return CType(Me("strDeviceSB"),String)
            End Get
            Set
                Me("strDeviceSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Not Used")>  _
        Public Property strDeviceTiming1() As String
            Get
                Return CType(Me("strDeviceTiming1"),String)
            End Get
            Set
                Me("strDeviceTiming1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Not Used")>  _
        Public Property strDeviceTiming2() As String
            Get
                Return CType(Me("strDeviceTiming2"),String)
            End Get
            Set
                Me("strDeviceTiming2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strDisc() As String
            Get
                Return CType(Me("strDisc"),String)
            End Get
            Set
                Me("strDisc") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("NEW RACE")>  _
        Public Property strFileName() As String
            Get
                Return CType(Me("strFileName"),String)
            End Get
            Set
                Me("strFileName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strFisLivetiming1Line() As String
            Get
                Return CType(Me("strFisLivetiming1Line"),String)
            End Get
            Set
                Me("strFisLivetiming1Line") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("localhost")>  _
        Public Property strFisLivetimingHost() As String
            Get
                Return CType(Me("strFisLivetimingHost"),String)
            End Get
            Set
                Me("strFisLivetimingHost") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1550")>  _
        Public Property strFisLivetimingPort() As String
            Get
                Return CType(Me("strFisLivetimingPort"),String)
            End Get
            Set
                Me("strFisLivetimingPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strFisLivetimingPW() As String
            Get
                Return CType(Me("strFisLivetimingPW"),String)
            End Get
            Set
                Me("strFisLivetimingPW") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strGender() As String
            Get
                Return CType(Me("strGender"),String)
            End Get
            Set
                Me("strGender") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strHandshake1() As String
            Get
                Return CType(Me("strHandshake1"),String)
            End Get
            Set
                Me("strHandshake1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strHandshake2() As String
            Get
                Return CType(Me("strHandshake2"),String)
            End Get
            Set
                Me("strHandshake2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strHandshakeSB() As String
            Get
                Return CType(Me("strHandshakeSB"),String)
            End Get
            Set
                Me("strHandshakeSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strImpFIsMessage() As String
            Get
                Return CType(Me("strImpFIsMessage"),String)
            End Get
            Set
                Me("strImpFIsMessage") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strImpPath() As String
            Get
                Return CType(Me("strImpPath"),String)
            End Get
            Set
                Me("strImpPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strLeftLogo() As String
            Get
                Return CType(Me("strLeftLogo"),String)
            End Get
            Set
                Me("strLeftLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strLicenseCode() As String
            Get
                Return CType(Me("strLicenseCode"),String)
            End Get
            Set
                Me("strLicenseCode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strLicenseHolder() As String
            Get
                Return CType(Me("strLicenseHolder"),String)
            End Get
            Set
                Me("strLicenseHolder") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("vbCr")>  _
        Public Property strNewLine1() As String
            Get
                Return CType(Me("strNewLine1"),String)
            End Get
            Set
                Me("strNewLine1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("vbCr")>  _
        Public Property strNewLine2() As String
            Get
                Return CType(Me("strNewLine2"),String)
            End Get
            Set
                Me("strNewLine2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("vbCr")>  _
        Public Property strNewLineSB() As String
            Get
                Return CType(Me("strNewLineSB"),String)
            End Get
            Set
                Me("strNewLineSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strParity1() As String
            Get
                Return CType(Me("strParity1"),String)
            End Get
            Set
                Me("strParity1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strParity2() As String
            Get
                Return CType(Me("strParity2"),String)
            End Get
            Set
                Me("strParity2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property strParitySB() As String
            Get
                Return CType(Me("strParitySB"),String)
            End Get
            Set
                Me("strParitySB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPicPath() As String
            Get
                Return CType(Me("strPicPath"),String)
            End Get
            Set
                Me("strPicPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPlace() As String
            Get
                Return CType(Me("strPlace"),String)
            End Get
            Set
                Me("strPlace") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strPtsVers() As String
            Get
                Return CType(Me("strPtsVers"),String)
            End Get
            Set
                Me("strPtsVers") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strRaceFile() As String
            Get
                Return CType(Me("strRaceFile"),String)
            End Get
            Set
                Me("strRaceFile") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strRaceName1() As String
            Get
                Return CType(Me("strRaceName1"),String)
            End Get
            Set
                Me("strRaceName1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property strReadTimeout1() As String
            Get
                Return CType(Me("strReadTimeout1"),String)
            End Get
            Set
                Me("strReadTimeout1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property strReadTimeout2() As String
            Get
                Return CType(Me("strReadTimeout2"),String)
            End Get
            Set
                Me("strReadTimeout2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property strReadTimeoutSB() As String
            Get
                Return CType(Me("strReadTimeoutSB"),String)
            End Get
            Set
                Me("strReadTimeoutSB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strRightLogo() As String
            Get
                Return CType(Me("strRightLogo"),String)
            End Get
            Set
                Me("strRightLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strSBMode() As String
            Get
                Return CType(Me("strSBMode"),String)
            End Get
            Set
                Me("strSBMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("STA")>  _
        Public Property strT1C0() As String
            Get
                Return CType(Me("strT1C0"),String)
            End Get
            Set
                Me("strT1C0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FIN")>  _
        Public Property strT1C1() As String
            Get
                Return CType(Me("strT1C1"),String)
            End Get
            Set
                Me("strT1C1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C2() As String
            Get
                Return CType(Me("strT1C2"),String)
            End Get
            Set
                Me("strT1C2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C3() As String
            Get
                Return CType(Me("strT1C3"),String)
            End Get
            Set
                Me("strT1C3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C4() As String
            Get
                Return CType(Me("strT1C4"),String)
            End Get
            Set
                Me("strT1C4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C5() As String
            Get
                Return CType(Me("strT1C5"),String)
            End Get
            Set
                Me("strT1C5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C6() As String
            Get
                Return CType(Me("strT1C6"),String)
            End Get
            Set
                Me("strT1C6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C7() As String
            Get
                Return CType(Me("strT1C7"),String)
            End Get
            Set
                Me("strT1C7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C8() As String
            Get
                Return CType(Me("strT1C8"),String)
            End Get
            Set
                Me("strT1C8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT1C9() As String
            Get
                Return CType(Me("strT1C9"),String)
            End Get
            Set
                Me("strT1C9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("STA")>  _
        Public Property strT2C0() As String
            Get
                Return CType(Me("strT2C0"),String)
            End Get
            Set
                Me("strT2C0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FIN")>  _
        Public Property strT2C1() As String
            Get
                Return CType(Me("strT2C1"),String)
            End Get
            Set
                Me("strT2C1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C2() As String
            Get
                Return CType(Me("strT2C2"),String)
            End Get
            Set
                Me("strT2C2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C3() As String
            Get
                Return CType(Me("strT2C3"),String)
            End Get
            Set
                Me("strT2C3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C4() As String
            Get
                Return CType(Me("strT2C4"),String)
            End Get
            Set
                Me("strT2C4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C5() As String
            Get
                Return CType(Me("strT2C5"),String)
            End Get
            Set
                Me("strT2C5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C6() As String
            Get
                Return CType(Me("strT2C6"),String)
            End Get
            Set
                Me("strT2C6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C7() As String
            Get
                Return CType(Me("strT2C7"),String)
            End Get
            Set
                Me("strT2C7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C8() As String
            Get
                Return CType(Me("strT2C8"),String)
            End Get
            Set
                Me("strT2C8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strT2C9() As String
            Get
                Return CType(Me("strT2C9"),String)
            End Get
            Set
                Me("strT2C9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTopLogo() As String
            Get
                Return CType(Me("strTopLogo"),String)
            End Get
            Set
                Me("strTopLogo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("STA")>  _
        Public Property strTuC0() As String
            Get
                Return CType(Me("strTuC0"),String)
            End Get
            Set
                Me("strTuC0") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FIN")>  _
        Public Property strTuC1() As String
            Get
                Return CType(Me("strTuC1"),String)
            End Get
            Set
                Me("strTuC1") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC2() As String
            Get
                Return CType(Me("strTuC2"),String)
            End Get
            Set
                Me("strTuC2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC3() As String
            Get
                Return CType(Me("strTuC3"),String)
            End Get
            Set
                Me("strTuC3") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC4() As String
            Get
                Return CType(Me("strTuC4"),String)
            End Get
            Set
                Me("strTuC4") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC5() As String
            Get
                Return CType(Me("strTuC5"),String)
            End Get
            Set
                Me("strTuC5") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC6() As String
            Get
                Return CType(Me("strTuC6"),String)
            End Get
            Set
                Me("strTuC6") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC7() As String
            Get
                Return CType(Me("strTuC7"),String)
            End Get
            Set
                Me("strTuC7") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC8() As String
            Get
                Return CType(Me("strTuC8"),String)
            End Get
            Set
                Me("strTuC8") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strTuC9() As String
            Get
                Return CType(Me("strTuC9"),String)
            End Get
            Set
                Me("strTuC9") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property strVersion() As String
            Get
                Return CType(Me("strVersion"),String)
            End Get
            Set
                Me("strVersion") = value
            End Set
        End Property
    End Class
End Namespace
