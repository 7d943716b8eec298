''' <summary>
''' What the Name passed to a Set function stands for.
''' </summary>
Public Enum eItemType
    Objects = 0
    Group = 1
    SelectionOnly = 2
End Enum

Public Enum eUnits
    kip_in_F = 3
End Enum

Public Enum eMatType
    Steel = 1
    Concrete = 2
    NoDesign = 3
    Aluminum = 4
    ColdFormed = 5
    Rebar = 6
    Tendon = 7
End Enum

Public Enum eFramePropType
    I = 1
    Channel = 2
    T = 3
    Angle = 4
    DblAngle = 5
    Box = 6
    Pipe = 7
    Rectangular = 8
    Circle = 9
    General = 10
    DbChannel = 11
    Auto = 12
    Variable = 13
    BuiltupICoverplate = 14
    Concrete_L = 15
    ConcreteTee = 16
    ConcreteBox = 17
    ConcretePipe = 18
End Enum

Public Enum eLinkPropType
    Linear = 1
    Damper = 2
    Gap = 3
    Hook = 4
    PlasticWen = 5
    Isolator1 = 6
    Isolator2 = 7
    MultilinearElastic = 8
    MultilinearPlastic = 9
    Isolator3 = 10
    Isolator4 = 11
    DamperBilinear = 12
    DamperFrictionSpring = 13
End Enum

Public Enum eLoadPatternType
    Dead = 1
    Live = 3
End Enum

''' <summary>
''' Numbered 1 to 6 in the order of the integer shell types of the shell property functions.
''' </summary>
Public Enum eShellType
    ShellThin = 1
    ShellThick = 2
    PlateThin = 3
    PlateThick = 4
    Membrane = 5
    Layered = 6
End Enum

Public Enum eSlabType
    Slab = 0
End Enum

Public Enum eWallPropType
    Specified = 1
End Enum

Public Enum eAreaDesignOrientation
    Wall = 1
    Floor = 2
End Enum
