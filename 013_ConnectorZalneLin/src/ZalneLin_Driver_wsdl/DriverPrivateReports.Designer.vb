Option Strict On
Option Explicit On

Imports Connector_ZalneLin.ZalneLin_Driver_wsdl

Namespace ZalneLin_Driver_wsdl
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class RuleSetChange
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private ruleSetField As RuleSetEnum
    
    Private effectiveTimeField As Date
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property RuleSet() As ZalneLin_Driver_wsdl.RuleSetEnum
        Get
            Return Me.ruleSetField
        End Get
        Set
            Me.ruleSetField = value
            Me.RaisePropertyChanged("RuleSet")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property EffectiveTime() As Date
        Get
            Return Me.effectiveTimeField
        End Get
        Set
            Me.effectiveTimeField = value
            Me.RaisePropertyChanged("EffectiveTime")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (handler) Is Nothing) Then
            handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DepotAffiliation)),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class SiteAffiliation
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private effectiveTimeField As Date
    
    Private nameField As String
    
    Private fullNameField As String
    
    Private street1Field As String
    
    Private street2Field As String
    
    Private cityField As String
    
    Private stateProvinceField As String
    
    Private postalField As String
    
    Private miscField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property EffectiveTime() As Date
        Get
            Return Me.effectiveTimeField
        End Get
        Set
            Me.effectiveTimeField = value
            Me.RaisePropertyChanged("EffectiveTime")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Name() As String
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
            Me.RaisePropertyChanged("Name")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property FullName() As String
        Get
            Return Me.fullNameField
        End Get
        Set
            Me.fullNameField = value
            Me.RaisePropertyChanged("FullName")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property Street1() As String
        Get
            Return Me.street1Field
        End Get
        Set
            Me.street1Field = value
            Me.RaisePropertyChanged("Street1")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property Street2() As String
        Get
            Return Me.street2Field
        End Get
        Set
            Me.street2Field = value
            Me.RaisePropertyChanged("Street2")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property City() As String
        Get
            Return Me.cityField
        End Get
        Set
            Me.cityField = value
            Me.RaisePropertyChanged("City")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property StateProvince() As String
        Get
            Return Me.stateProvinceField
        End Get
        Set
            Me.stateProvinceField = value
            Me.RaisePropertyChanged("StateProvince")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property Postal() As String
        Get
            Return Me.postalField
        End Get
        Set
            Me.postalField = value
            Me.RaisePropertyChanged("Postal")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=8)>  _
    Public Property Misc() As String
        Get
            Return Me.miscField
        End Get
        Set
            Me.miscField = value
            Me.RaisePropertyChanged("Misc")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (handler) Is Nothing) Then
            handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class DepotAffiliation
    Inherits ZalneLin_Driver_wsdl.SiteAffiliation
    
    Private startOfDayField As Integer
    
    Private timeZoneOffsetField As Integer
    
    Private timeZoneNameField As String
    
    Private timeZoneAbbrevField As String
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property StartOfDay() As Integer
        Get
            Return Me.startOfDayField
        End Get
        Set
            Me.startOfDayField = value
            Me.RaisePropertyChanged("StartOfDay")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property TimeZoneOffset() As Integer
        Get
            Return Me.timeZoneOffsetField
        End Get
        Set
            Me.timeZoneOffsetField = value
            Me.RaisePropertyChanged("TimeZoneOffset")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property TimeZoneName() As String
        Get
            Return Me.timeZoneNameField
        End Get
        Set
            Me.timeZoneNameField = value
            Me.RaisePropertyChanged("TimeZoneName")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property TimeZoneAbbrev() As String
        Get
            Return Me.timeZoneAbbrevField
        End Get
        Set
            Me.timeZoneAbbrevField = value
            Me.RaisePropertyChanged("TimeZoneAbbrev")
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CanadaDailyData)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(USDailyData)),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class DailyData
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private dayDateField As Date
    
    Private documentsField As String
    
    Private trailersField As String
    
    Private tractorsField As String
    
    Private coDriversField As String
    
    Private companyField As SiteAffiliation
    
    Private depotField As DepotAffiliation
    
    Private carriersField() As SiteAffiliation
    
    Private ruleSetsField() As RuleSetChange
    
    Private editCountField As Integer
    
    Private sensorFailureCountField As Integer
    
    Private offDutyField As Integer
    
    Private offDutyOilWellField As Integer
    
    Private offDutyOilWellFieldSpecified As Boolean
    
    Private sleeperBerthField As Integer
    
    Private sleeperBerthOilWellField As Integer
    
    Private sleeperBerthOilWellFieldSpecified As Boolean
    
    Private drivingField As Integer
    
    Private onDutyNotDrivingField As Integer
    
    Private onDutyTodayField As Integer
    
    Private onDutyThisWeekField As Integer
    
    Private distanceDrivenField As Integer
    
    Private startOfDayField As String
    
    Private dutyStatusInfoCountField As Integer
    
    Private dutyStatusInfoListField() As DutyStatusInfo
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property DayDate() As Date
        Get
            Return Me.dayDateField
        End Get
        Set
            Me.dayDateField = value
            Me.RaisePropertyChanged("DayDate")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property Documents() As String
        Get
            Return Me.documentsField
        End Get
        Set
            Me.documentsField = value
            Me.RaisePropertyChanged("Documents")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property Trailers() As String
        Get
            Return Me.trailersField
        End Get
        Set
            Me.trailersField = value
            Me.RaisePropertyChanged("Trailers")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property Tractors() As String
        Get
            Return Me.tractorsField
        End Get
        Set
            Me.tractorsField = value
            Me.RaisePropertyChanged("Tractors")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property CoDrivers() As String
        Get
            Return Me.coDriversField
        End Get
        Set
            Me.coDriversField = value
            Me.RaisePropertyChanged("CoDrivers")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property Company() As SiteAffiliation
        Get
            Return Me.companyField
        End Get
        Set
            Me.companyField = value
            Me.RaisePropertyChanged("Company")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property Depot() As DepotAffiliation
        Get
            Return Me.depotField
        End Get
        Set
            Me.depotField = value
            Me.RaisePropertyChanged("Depot")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=7)>  _
    Public Property Carriers() As SiteAffiliation()
        Get
            Return Me.carriersField
        End Get
        Set
            Me.carriersField = value
            Me.RaisePropertyChanged("Carriers")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=8)>  _
    Public Property RuleSets() As RuleSetChange()
        Get
            Return Me.ruleSetsField
        End Get
        Set
            Me.ruleSetsField = value
            Me.RaisePropertyChanged("RuleSets")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=9)>  _
    Public Property EditCount() As Integer
        Get
            Return Me.editCountField
        End Get
        Set
            Me.editCountField = value
            Me.RaisePropertyChanged("EditCount")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=10)>  _
    Public Property SensorFailureCount() As Integer
        Get
            Return Me.sensorFailureCountField
        End Get
        Set
            Me.sensorFailureCountField = value
            Me.RaisePropertyChanged("SensorFailureCount")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=11)>  _
    Public Property OffDuty() As Integer
        Get
            Return Me.offDutyField
        End Get
        Set
            Me.offDutyField = value
            Me.RaisePropertyChanged("OffDuty")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=12)>  _
    Public Property OffDutyOilWell() As Integer
        Get
            Return Me.offDutyOilWellField
        End Get
        Set
            Me.offDutyOilWellField = value
            Me.RaisePropertyChanged("OffDutyOilWell")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property OffDutyOilWellSpecified() As Boolean
        Get
            Return Me.offDutyOilWellFieldSpecified
        End Get
        Set
            Me.offDutyOilWellFieldSpecified = value
            Me.RaisePropertyChanged("OffDutyOilWellSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=13)>  _
    Public Property SleeperBerth() As Integer
        Get
            Return Me.sleeperBerthField
        End Get
        Set
            Me.sleeperBerthField = value
            Me.RaisePropertyChanged("SleeperBerth")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=14)>  _
    Public Property SleeperBerthOilWell() As Integer
        Get
            Return Me.sleeperBerthOilWellField
        End Get
        Set
            Me.sleeperBerthOilWellField = value
            Me.RaisePropertyChanged("SleeperBerthOilWell")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlIgnoreAttribute()>  _
    Public Property SleeperBerthOilWellSpecified() As Boolean
        Get
            Return Me.sleeperBerthOilWellFieldSpecified
        End Get
        Set
            Me.sleeperBerthOilWellFieldSpecified = value
            Me.RaisePropertyChanged("SleeperBerthOilWellSpecified")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=15)>  _
    Public Property Driving() As Integer
        Get
            Return Me.drivingField
        End Get
        Set
            Me.drivingField = value
            Me.RaisePropertyChanged("Driving")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=16)>  _
    Public Property OnDutyNotDriving() As Integer
        Get
            Return Me.onDutyNotDrivingField
        End Get
        Set
            Me.onDutyNotDrivingField = value
            Me.RaisePropertyChanged("OnDutyNotDriving")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=17)>  _
    Public Property OnDutyToday() As Integer
        Get
            Return Me.onDutyTodayField
        End Get
        Set
            Me.onDutyTodayField = value
            Me.RaisePropertyChanged("OnDutyToday")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=18)>  _
    Public Property OnDutyThisWeek() As Integer
        Get
            Return Me.onDutyThisWeekField
        End Get
        Set
            Me.onDutyThisWeekField = value
            Me.RaisePropertyChanged("OnDutyThisWeek")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=19)>  _
    Public Property DistanceDriven() As Integer
        Get
            Return Me.distanceDrivenField
        End Get
        Set
            Me.distanceDrivenField = value
            Me.RaisePropertyChanged("DistanceDriven")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=20)>  _
    Public Property StartOfDay() As String
        Get
            Return Me.startOfDayField
        End Get
        Set
            Me.startOfDayField = value
            Me.RaisePropertyChanged("StartOfDay")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=21)>  _
    Public Property DutyStatusInfoCount() As Integer
        Get
            Return Me.dutyStatusInfoCountField
        End Get
        Set
            Me.dutyStatusInfoCountField = value
            Me.RaisePropertyChanged("DutyStatusInfoCount")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=22)>  _
    Public Property DutyStatusInfoList() As DutyStatusInfo()
        Get
            Return Me.dutyStatusInfoListField
        End Get
        Set
            Me.dutyStatusInfoListField = value
            Me.RaisePropertyChanged("DutyStatusInfoList")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (handler) Is Nothing) Then
            handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class CanadaDailyData
    Inherits ZalneLin_Driver_wsdl.DailyData
    
    Private offDutyDeferralField As ODD
    
    Private tractorCountField As Integer
    
    Private tractorListField() As Tractor
    
    Private depotLocationField As DepotLocation
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property OffDutyDeferral() As ODD
        Get
            Return Me.offDutyDeferralField
        End Get
        Set
            Me.offDutyDeferralField = value
            Me.RaisePropertyChanged("OffDutyDeferral")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property TractorCount() As Integer
        Get
            Return Me.tractorCountField
        End Get
        Set
            Me.tractorCountField = value
            Me.RaisePropertyChanged("TractorCount")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
    Public Property TractorList() As Tractor()
        Get
            Return Me.tractorListField
        End Get
        Set
            Me.tractorListField = value
            Me.RaisePropertyChanged("TractorList")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property DepotLocation() As DepotLocation
        Get
            Return Me.depotLocationField
        End Get
        Set
            Me.depotLocationField = value
            Me.RaisePropertyChanged("DepotLocation")
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class USDailyData
    Inherits ZalneLin_Driver_wsdl.DailyData
    
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CanadaDriverLogReportResponse)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(USDriverLogReportResponse)),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class DriverLogReportResponse
    Inherits Object
    Implements System.ComponentModel.INotifyPropertyChanged
    
    Private requestRangeStartField As Date
    
    Private requestRangeEndField As Date
    
    Private requestTimeField As Date
    
    Private driverNameField As String
    
    Private companyNameField As String
    
    Private companyAddressField As String
    
    Private distanceUnitField As DistanceUnit
    
    Private numberOfDaysField As Integer
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property RequestRangeStart() As Date
        Get
            Return Me.requestRangeStartField
        End Get
        Set
            Me.requestRangeStartField = value
            Me.RaisePropertyChanged("RequestRangeStart")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property RequestRangeEnd() As Date
        Get
            Return Me.requestRangeEndField
        End Get
        Set
            Me.requestRangeEndField = value
            Me.RaisePropertyChanged("RequestRangeEnd")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=2)>  _
    Public Property RequestTime() As Date
        Get
            Return Me.requestTimeField
        End Get
        Set
            Me.requestTimeField = value
            Me.RaisePropertyChanged("RequestTime")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=3)>  _
    Public Property DriverName() As String
        Get
            Return Me.driverNameField
        End Get
        Set
            Me.driverNameField = value
            Me.RaisePropertyChanged("DriverName")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=4)>  _
    Public Property CompanyName() As String
        Get
            Return Me.companyNameField
        End Get
        Set
            Me.companyNameField = value
            Me.RaisePropertyChanged("CompanyName")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=5)>  _
    Public Property CompanyAddress() As String
        Get
            Return Me.companyAddressField
        End Get
        Set
            Me.companyAddressField = value
            Me.RaisePropertyChanged("CompanyAddress")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=6)>  _
    Public Property DistanceUnit() As DistanceUnit
        Get
            Return Me.distanceUnitField
        End Get
        Set
            Me.distanceUnitField = value
            Me.RaisePropertyChanged("DistanceUnit")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=7)>  _
    Public Property NumberOfDays() As Integer
        Get
            Return Me.numberOfDaysField
        End Get
        Set
            Me.numberOfDaysField = value
            Me.RaisePropertyChanged("NumberOfDays")
        End Set
    End Property
    
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        Dim handler As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        If (Not (handler) Is Nothing) Then
            handler(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class CanadaDriverLogReportResponse
    Inherits ZalneLin_Driver_wsdl.DriverLogReportResponse
    
    Private driverRegionField As CanadaRegions
    
    Private driverCycleField As CANDefaultDutyCycleEnum
    
    Private canadaDailyDataListField() As CanadaDailyData
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property DriverRegion() As CanadaRegions
        Get
            Return Me.driverRegionField
        End Get
        Set
            Me.driverRegionField = value
            Me.RaisePropertyChanged("DriverRegion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property DriverCycle() As CANDefaultDutyCycleEnum
        Get
            Return Me.driverCycleField
        End Get
        Set
            Me.driverCycleField = value
            Me.RaisePropertyChanged("DriverCycle")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
    Public Property CanadaDailyDataList() As CanadaDailyData()
        Get
            Return Me.canadaDailyDataListField
        End Get
        Set
            Me.canadaDailyDataListField = value
            Me.RaisePropertyChanged("CanadaDailyDataList")
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.6.1586.0"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.omnitracs.com")>  _
Partial Public Class USDriverLogReportResponse
    Inherits ZalneLin_Driver_wsdl.DriverLogReportResponse
    
    Private driverRegionField As USRegions
    
    Private driverCycleField As USDefaultDutyCycleEnum
    
    Private uSDailyDataListField() As USDailyData
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>  _
    Public Property DriverRegion() As USRegions
        Get
            Return Me.driverRegionField
        End Get
        Set
            Me.driverRegionField = value
            Me.RaisePropertyChanged("DriverRegion")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlElementAttribute(Order:=1)>  _
    Public Property DriverCycle() As USDefaultDutyCycleEnum
        Get
            Return Me.driverCycleField
        End Get
        Set
            Me.driverCycleField = value
            Me.RaisePropertyChanged("DriverCycle")
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayAttribute(Order:=2)>  _
    Public Property USDailyDataList() As USDailyData()
        Get
            Return Me.uSDailyDataListField
        End Get
        Set
            Me.uSDailyDataListField = value
            Me.RaisePropertyChanged("USDailyDataList")
        End Set
    End Property
End Class
End Namespace
