Imports System.Xml.Serialization

Namespace ZalneLin_Driver_wsdl
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum ViolationTypeEnum
        
        '''<remarks/>
        Driving
        
        '''<remarks/>
        OnDuty
        
        '''<remarks/>
        CumulativeOnDuty
        
        '''<remarks/>
        Shift
        
        '''<remarks/>
        DayOff
        
        '''<remarks/>
        RestBreak
        
        '''<remarks/>
        PassengerRule
        
        '''<remarks/>
        DailyOff
        
        '''<remarks/>
        DailyOffTwoHours
        
        '''<remarks/>
        DeferralDriving
        
        '''<remarks/>
        DeferralTotalOffDuty
        
        '''<remarks/>
        DeferralDay1OffDuty
        
        '''<remarks/>
        DeferralDay2OffDuty
        
        '''<remarks/>
        RestBreakAfterExemption
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum WarnViolationType
        
        '''<remarks/>
        NO_WARNING_VIOLATION
        
        '''<remarks/>
        THIRTY_MINUTE_WARNING
        
        '''<remarks/>
        SIXTY_MINUTE_WARNING
        
        '''<remarks/>
        VIOLATION
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum USRegions
        
        '''<remarks/>
        USA
        
        '''<remarks/>
        CA
        
        '''<remarks/>
        FL
        
        '''<remarks/>
        TX
        
        '''<remarks/>
        AK
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum USDefaultDutyCycleEnum
        
        '''<remarks/>
        None
        
        '''<remarks/>
        SevenDay
        
        '''<remarks/>
        EightDay
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum USDutyCycleEnum
        
        '''<remarks/>
        SevenDayDutyCycle
        
        '''<remarks/>
        EightDayDutyCycle
    End Enum
    
    '''<remarks/>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.omnitracs.com")>  _
    Public Enum StateType
        
        '''<remarks/>
        None
        
        '''<remarks/>
        Alabama
        
        '''<remarks/>
        Alaska
        
        '''<remarks/>
        Arkansas
        
        '''<remarks/>
        Arizona
        
        '''<remarks/>
        California
        
        '''<remarks/>
        Colorado
        
        '''<remarks/>
        Connecticut
        
        '''<remarks/>
        DistrictOfColumbia
        
        '''<remarks/>
        Delaware
        
        '''<remarks/>
        Florida
        
        '''<remarks/>
        Georgia
        
        '''<remarks/>
        Hawaii
        
        '''<remarks/>
        Iowa
        
        '''<remarks/>
        Idaho
        
        '''<remarks/>
        Illinois
        
        '''<remarks/>
        Indiana
        
        '''<remarks/>
        Kansas
        
        '''<remarks/>
        Kentucky
        
        '''<remarks/>
        Louisiana
        
        '''<remarks/>
        Massachusetts
        
        '''<remarks/>
        Maryland
        
        '''<remarks/>
        Maine
        
        '''<remarks/>
        Michigan
        
        '''<remarks/>
        Minnesota
        
        '''<remarks/>
        Missouri
        
        '''<remarks/>
        Mississippi
        
        '''<remarks/>
        Montana
        
        '''<remarks/>
        NorthCarolina
        
        '''<remarks/>
        NorthDakota
        
        '''<remarks/>
        Nebraska
        
        '''<remarks/>
        NewHampshire
        
        '''<remarks/>
        NewJersey
        
        '''<remarks/>
        NewMexico
        
        '''<remarks/>
        Nevada
        
        '''<remarks/>
        NewYork
        
        '''<remarks/>
        Ohio
        
        '''<remarks/>
        Oklahoma
        
        '''<remarks/>
        Oregon
        
        '''<remarks/>
        Pennsylvania
        
        '''<remarks/>
        RhodeIsland
        
        '''<remarks/>
        SouthCarolina
        
        '''<remarks/>
        SouthDakota
        
        '''<remarks/>
        Tennessee
        
        '''<remarks/>
        Texas
        
        '''<remarks/>
        Utah
        
        '''<remarks/>
        Virginia
        
        '''<remarks/>
        Vermont
        
        '''<remarks/>
        Washington
        
        '''<remarks/>
        Wisconsin
        
        '''<remarks/>
        WestVirginia
        
        '''<remarks/>
        Wyoming
        
        '''<remarks/>
        AmericanSamoa
        
        '''<remarks/>
        Guam
        
        '''<remarks/>
        NorthernMarianas
        
        '''<remarks/>
        PuertoRico
        
        '''<remarks/>
        VirginIslands
        
        '''<remarks/>
        Alberta
        
        '''<remarks/>
        BritishColumbia
        
        '''<remarks/>
        Manitoba
        
        '''<remarks/>
        NewBrunswick
        
        '''<remarks/>
        Newfoundland
        
        '''<remarks/>
        NovaScotia
        
        '''<remarks/>
        NorthwestTerritories
        
        '''<remarks/>
        Ontario
        
        '''<remarks/>
        PrinceEdwardIsland
        
        '''<remarks/>
        Quebec
        
        '''<remarks/>
        Saskatchewan
        
        '''<remarks/>
        YukonTerritory
        
        '''<remarks/>
        Aguascalientes
        
        '''<remarks/>
        BajaCaliforniaNorte
        
        '''<remarks/>
        BajaCaliforniaSur
        
        '''<remarks/>
        Coahuila
        
        '''<remarks/>
        Chihuahua
        
        '''<remarks/>
        Colima
        
        '''<remarks/>
        Campeche
        
        '''<remarks/>
        Chiapas
        
        '''<remarks/>
        DistritoFederal
        
        '''<remarks/>
        Durango
        
        '''<remarks/>
        Guerrero
        
        '''<remarks/>
        Guanajuato
        
        '''<remarks/>
        Hidalgo
        
        '''<remarks/>
        Jalisco
        
        '''<remarks/>
        Michoacan
        
        '''<remarks/>
        Morelos
        
        '''<remarks/>
        Mexico
        
        '''<remarks/>
        Nayarit
        
        '''<remarks/>
        NuevoLeon
        
        '''<remarks/>
        Oaxaca
        
        '''<remarks/>
        Puebla
        
        '''<remarks/>
        Queretaro
        
        '''<remarks/>
        QuintanaRoo
        
        '''<remarks/>
        Sinaloa
        
        '''<remarks/>
        SanLuisPotosi
        
        '''<remarks/>
        Sonora
        
        '''<remarks/>
        Tamaulipas
        
        '''<remarks/>
        Tabasco
        
        '''<remarks/>
        Tlaxcala
        
        '''<remarks/>
        Veracruz
        
        '''<remarks/>
        Yucatan
        
        '''<remarks/>
        Zacatecas
        
        '''<remarks/>
        Other
    End Enum
End Namespace
