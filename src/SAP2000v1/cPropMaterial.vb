''' <summary>
''' Material properties. The Get functions read at temperature Temp; the Set functions write at
''' Temp, or at the material's only temperature when Temp is left out.
''' </summary>
Public Interface cPropMaterial
    ''' <summary>
    ''' Names come back in the order their first call was stored; names differing only in case count
    ''' as one material.
    ''' </summary>
    Function GetNameList(ByRef NumberNames As Integer, ByRef MyName() As String) As Integer
    ''' <summary>
    ''' Reads the latest SetMaterial call. MatType is kept by its enum name, such as Steel, and
    ''' parsed back by name.
    ''' </summary>
    Function GetMaterial(ByVal Name As String, ByRef MatType As eMatType, ByRef Color As Integer, ByRef Notes As String, ByRef GUID As String) As Integer
    ''' <summary>
    ''' Color -1 and empty Notes and GUID are stored as given, and a later call for the name
    ''' replaces the earlier one. GetTypeOAPI takes MatType from this call and returns 1 for a
    ''' material that never had one.
    ''' </summary>
    Function SetMaterial(ByVal Name As String, ByVal MatType As eMatType, Optional ByVal Color As Integer = -1, Optional ByVal Notes As String = "", Optional ByVal GUID As String = "") As Integer
    ''' <summary>
    ''' SymType is 0 isotropic, 1 orthotropic, 2 anisotropic or 3 uniaxial.
    ''' </summary>
    Function GetTypeOAPI(ByVal Name As String, ByRef MatType As eMatType, ByRef SymType As Integer) As Integer
    ''' <summary>
    ''' Any stored material answers NumberItems 1 and Temp {0}; an unknown name returns 1.
    ''' </summary>
    Function GetTemp(ByVal Name As String, ByRef NumberItems As Integer, ByRef Temp() As Double) As Integer
    Function GetDamping(ByVal Name As String, ByRef ModalRatio As Double, ByRef ViscousMassCoeff As Double, ByRef ViscousStiffCoeff As Double, ByRef HystereticMassCoeff As Double, ByRef HystereticStiffCoeff As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Temp is stored with the values but does not pick the record that is read. Each call replaces
    ''' the material's earlier SetDamping, so GetDamping returns the latest values at any Temp.
    ''' </summary>
    Function SetDamping(ByVal Name As String, ByVal ModalRatio As Double, ByVal ViscousMassCoeff As Double, ByVal ViscousStiffCoeff As Double, ByVal HystereticMassCoeff As Double, ByVal HystereticStiffCoeff As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Derived from the latest SetWeightAndMass call. MyOption 2 gives M = Value and W = Value × g;
    ''' any other option gives W = Value and M = Value ÷ g. g follows the length part of the present
    ''' units: 9.80665 for m, and 386.08858 for in, an unlisted length or no units set. For example,
    ''' MyOption 2 with Value 7.849 in m units gives W ≈ 76.972.
    ''' </summary>
    Function GetWeightAndMass(ByVal Name As String, ByRef W As Double, ByRef M As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' MyOption 1 gives the weight per volume, 2 the mass per volume; the other follows from g.
    ''' </summary>
    Function SetWeightAndMass(ByVal Name As String, ByVal MyOption As Integer, ByVal Value As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' G comes back as SetMPIsotropic stored it, or 0 when that call left it out; it is not worked
    ''' out from E and U.
    ''' </summary>
    Function GetMPIsotropic(ByVal Name As String, ByRef E As Double, ByRef U As Double, ByRef A As Double, ByRef G As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Has no Temp. The earliest stored SetMP call of a material decides its SymType, and this one
    ''' gives 0. A later SetMPOrthotropic therefore leaves an isotropic material at 0.
    ''' </summary>
    Function SetMPIsotropic(ByVal Name As String, ByVal E As Double, ByVal U As Double, ByVal A As Double, Optional ByVal G As Double = 0) As Integer
    Function GetMPOrthotropic(ByVal Name As String, ByRef E() As Double, ByRef U() As Double, ByRef A() As Double, ByRef G() As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Each array is kept as one semicolon-joined text and comes back with the length it was given.
    ''' As the material's first SetMP call, this gives SymType 1.
    ''' </summary>
    Function SetMPOrthotropic(ByVal Name As String, ByVal E() As Double, ByVal U() As Double, ByVal A() As Double, ByVal G() As Double, Optional ByVal Temp As Double = 0) As Integer
    Function GetMPAnisotropic(ByVal Name As String, ByRef E() As Double, ByRef U() As Double, ByRef A() As Double, ByRef G() As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Arrays are read back the same way; as the first SetMP call, this gives SymType 2.
    ''' </summary>
    Function SetMPAnisotropic(ByVal Name As String, ByVal E() As Double, ByVal U() As Double, ByVal A() As Double, ByVal G() As Double, Optional ByVal Temp As Double = 0) As Integer
    Function GetMPUniaxial(ByVal Name As String, ByRef E As Double, ByRef A As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' As the first SetMP call, this gives SymType 3. GetMPUniaxial returns 1 until such a call is
    ''' stored.
    ''' </summary>
    Function SetMPUniaxial(ByVal Name As String, ByVal E As Double, ByVal A As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Reads only the latest stored SetOSteel_1 call, and integer codes such as SSType come back
    ''' from their stored digits.
    ''' </summary>
    Function GetOSteel_1(ByVal Name As String, ByRef Fy As Double, ByRef Fu As Double, ByRef EFy As Double, ByRef EFu As Double, ByRef SSType As Integer, ByRef SSHysType As Integer, ByRef StrainAtHardening As Double, ByRef StrainAtMaxStress As Double, ByRef StrainAtRupture As Double, ByRef FinalSlope As Double, Optional ByVal Temp As Double = 0) As Integer
    Function SetOSteel_1(ByVal Name As String, ByVal Fy As Double, ByVal Fu As Double, ByVal EFy As Double, ByVal EFu As Double, ByVal SSType As Integer, ByVal SSHysType As Integer, ByVal StrainAtHardening As Double, ByVal StrainAtMaxStress As Double, ByVal StrainAtRupture As Double, ByVal FinalSlope As Double, Optional ByVal Temp As Double = 0) As Integer
    Function GetOConcrete_1(ByVal Name As String, ByRef Fc As Double, ByRef IsLightweight As Boolean, ByRef FcsFactor As Double, ByRef SSType As Integer, ByRef SSHysType As Integer, ByRef StrainAtFc As Double, ByRef StrainUltimate As Double, ByRef FinalSlope As Double, ByRef FrictionAngle As Double, ByRef DilatationalAngle As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Booleans such as IsLightweight are kept as True or False and read back from that text, or
    ''' from a number, where nonzero means True.
    ''' </summary>
    Function SetOConcrete_1(ByVal Name As String, ByVal Fc As Double, ByVal IsLightweight As Boolean, ByVal FcsFactor As Double, ByVal SSType As Integer, ByVal SSHysType As Integer, ByVal StrainAtFc As Double, ByVal StrainUltimate As Double, ByVal FinalSlope As Double, ByVal FrictionAngle As Double, ByVal DilatationalAngle As Double, Optional ByVal Temp As Double = 0) As Integer
    Function GetORebar_1(ByVal Name As String, ByRef Fy As Double, ByRef Fu As Double, ByRef EFy As Double, ByRef EFu As Double, ByRef SSType As Integer, ByRef SSHysType As Integer, ByRef StrainAtHardening As Double, ByRef StrainUltimate As Double, ByRef FinalSlope As Double, ByRef UseCaltransSSDefaults As Boolean, Optional ByVal Temp As Double = 0) As Integer
    Function SetORebar_1(ByVal Name As String, ByVal Fy As Double, ByVal Fu As Double, ByVal EFy As Double, ByVal EFu As Double, ByVal SSType As Integer, ByVal SSHysType As Integer, ByVal StrainAtHardening As Double, ByVal StrainUltimate As Double, ByVal FinalSlope As Double, ByVal UseCaltransSSDefaults As Boolean, Optional ByVal Temp As Double = 0) As Integer
    Function GetOTendon_1(ByVal Name As String, ByRef Fy As Double, ByRef Fu As Double, ByRef SSType As Integer, ByRef SSHysType As Integer, ByRef FinalSlope As Double, Optional ByVal Temp As Double = 0) As Integer
    Function SetOTendon_1(ByVal Name As String, ByVal Fy As Double, ByVal Fu As Double, ByVal SSType As Integer, ByVal SSHysType As Integer, ByVal FinalSlope As Double, Optional ByVal Temp As Double = 0) As Integer
    Function GetOAluminum(ByVal Name As String, ByRef MyType As Integer, ByRef Alloy As String, ByRef Fcy As Double, ByRef Fty As Double, ByRef Ftu As Double, ByRef Fsu As Double, ByRef SSHysType As Integer, Optional ByVal Temp As Double = 0) As Integer
    Function SetOAluminum(ByVal Name As String, ByVal MyType As Integer, ByVal Alloy As String, ByVal Fcy As Double, ByVal Fty As Double, ByVal Ftu As Double, ByVal Fsu As Double, ByVal SSHysType As Integer, Optional ByVal Temp As Double = 0) As Integer
    Function GetOColdFormed(ByVal Name As String, ByRef Fy As Double, ByRef Fu As Double, ByRef SSHysType As Integer, Optional ByVal Temp As Double = 0) As Integer
    Function SetOColdFormed(ByVal Name As String, ByVal Fy As Double, ByVal Fu As Double, ByVal SSHysType As Integer, Optional ByVal Temp As Double = 0) As Integer
    Function GetONoDesign(ByVal Name As String, ByRef FrictionAngle As Double, ByRef DilatationalAngle As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' GetONoDesign answers only from this call, and returns 1 for a material whose data came from
    ''' another Set function.
    ''' </summary>
    Function SetONoDesign(ByVal Name As String, ByVal FrictionAngle As Double, ByVal DilatationalAngle As Double, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' Reads the latest SetSSCurve call whole; SectName and RebarArea do not change the answer.
    ''' Strain {0, 0.002, 0.05} is stored as text and comes back as a three-element array.
    ''' </summary>
    Function GetSSCurve(ByVal Name As String, ByRef NumberPoints As Integer, ByRef PointID() As Integer, ByRef Strain() As Double, ByRef Stress() As Double, Optional ByVal SectName As String = "", Optional ByVal RebarArea As Double = 0, Optional ByVal Temp As Double = 0) As Integer
    ''' <summary>
    ''' NumberPoints is stored with the arrays and returned as given; each array keeps its own
    ''' length.
    ''' </summary>
    Function SetSSCurve(ByVal Name As String, ByVal NumberPoints As Integer, ByVal PointID() As Integer, ByVal Strain() As Double, ByVal Stress() As Double, Optional ByVal Temp As Double = 0) As Integer
End Interface
