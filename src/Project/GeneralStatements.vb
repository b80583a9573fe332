Namespace Project

    ''' <summary>
    ''' The general settings of a position: its design code, how the joint length is found, how the
    ''' dowels are laid out and which variant is preferred.
    ''' </summary>
    <Serializable()> _
    Public Class GeneralStatements
        Inherits ModelPart

        ''' <summary>AutomaticCalc: the joint length follows the overlap of the components; ManCalc: it is entered.</summary>
        Public Enum UnitJointCalcType
            AutomaticCalc
            ManCalc
        End Enum

        ''' <summary>
        ''' Predefined: the layout follows count / spacing / spacing factor; Derived: as Predefined, but
        ''' from a given edge distance; SpecifiedByUser: the manual dowel list is taken as it stands.
        ''' </summary>
        Public Enum CalculationModeType
            Predefined
            SpecifiedByUser
            Derived
        End Enum

        ''' <summary>The order of the result variants (the first is selected); see Calculation.</summary>
        Public Enum OptimationType
            <HDFrame.Description("OptimizeThornLoadEnum")> Optimize_ThornLoad = 0
            <HDFrame.Description("ContinuousEnum")> Continuous = 1
            <HDFrame.Description("FreeEnum")> Free = 2
            <HDFrame.Description("MinimumAreaEnum")> Minimum_Area = 3
        End Enum

#Region "Fields"
        Private _DesignCode As String = "D"
        Private _UnitJointCalcMode As UnitJointCalcType = UnitJointCalcType.AutomaticCalc
        Private _CalculatinMode As CalculationModeType = CalculationModeType.Predefined
        Private _OptimationMode As OptimationType = OptimationType.Optimize_ThornLoad
#End Region

#Region "Properties"
        ''' <summary>The ID of the design code the position is calculated with.</summary>
        Public Property DesignCode() As String
            Get
                Return _DesignCode
            End Get
            Set(ByVal value As String)
                SetValue(_DesignCode, value, "DesignCode")
            End Set
        End Property

        Public Property UnitJointCalcMode() As UnitJointCalcType
            Get
                Return _UnitJointCalcMode
            End Get
            Set(ByVal value As UnitJointCalcType)
                SetValue(_UnitJointCalcMode, value, "UnitJointCalcMode")
            End Set
        End Property

        Public Property CalculatinMode() As CalculationModeType
            Get
                Return _CalculatinMode
            End Get
            Set(ByVal value As CalculationModeType)
                SetValue(_CalculatinMode, value, "CalculatinMode")
            End Set
        End Property

        Public Property OptimationMode() As OptimationType
            Get
                Return _OptimationMode
            End Get
            Set(ByVal value As OptimationType)
                SetValue(_OptimationMode, value, "OptimationMode")
            End Set
        End Property
#End Region

    End Class

End Namespace
