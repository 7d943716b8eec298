''' <summary>
''' Copies a model from the application behind myInputObj into the one behind myOutputObj through
''' the OAPI. Definitions go first, then objects, then assignments and loads.
''' </summary>
Public Class SAPtoETABS
    ''' <summary>
    ''' The output application handle, taken from the etabsObj argument in Convert. Only Convert
    ''' uses it, to start the application and to fetch myOutputModel. Every write in the transfer
    ''' methods goes through myOutputModel instead, so this field matters only during startup.
    ''' </summary>
    Private myOutputObj As CSiAPIv1.cOAPI
    ''' <summary>
    ''' Fetched once in Convert, after the output application starts and before any transfer runs.
    ''' Every Set call in the class goes through it, and TransferAreaSectionPropertyAssignments also
    ''' reads design orientation back from it. No Transfer method may run before Convert has
    ''' assigned it.
    ''' </summary>
    Private myOutputModel As CSiAPIv1.cSapModel
    ''' <summary>
    ''' Copied from myInputDBUnits so that InitializeNewModel builds the output in the same database
    ''' units. It is used only for that call, and only when the input value is above zero.
    ''' </summary>
    Private myOutputDBUnits As CSiAPIv1.eUnits
    ''' <summary>
    ''' Mirrors myInputPresentUnits and is pushed to the output through SetPresentUnits before any
    ''' transfer. A value read from the input is then written in the units it was read in; for
    ''' example, a length read as 120 in inches is written as 120 in inches.
    ''' </summary>
    Private myOutputPresentUnits As CSiAPIv1.eUnits
    ''' <summary>
    ''' The input application handle, taken from the sapObj argument. Convert starts this
    ''' application and opens inFileName through it before any reading, so every read in the class
    ''' depends on that startup having happened first.
    ''' </summary>
    Private myInputObj As CSiAPIv1.cOAPI
    ''' <summary>
    ''' The source of every read in the class. It is fetched after ApplicationStart and then opens
    ''' inFileName, so all Get calls see that file's data. Nothing in the class writes to the input
    ''' model.
    ''' </summary>
    Private myInputModel As CSiAPIv1.cSapModel
    ''' <summary>
    ''' Read from the opened input file. It alone decides whether the output is initialised in
    ''' matching units or in the kip_in_F fallback.
    ''' </summary>
    Private myInputDBUnits As CSiAPIv1.eUnits
    ''' <summary>
    ''' Read from the input after the output model is built. When it is above zero it is copied to
    ''' myOutputPresentUnits and applied to the output before any transfer starts.
    ''' </summary>
    Private myInputPresentUnits As CSiAPIv1.eUnits
    ''' <summary>
    ''' The extension given to the saved output file, which takes the input's folder and base name.
    ''' </summary>
    Private outFileExt As String = ".edb"
    ''' <summary>
    ''' Collects rename messages from TransferLine and TransferLink.
    ''' </summary>
    Private errorString As String
    ''' <summary>
    ''' Created in Convert only so that the client OAPI version number can be read from it; no other
    ''' method calls it.
    ''' </summary>
    Private myHelper As CSiAPIv1.cHelper
    Private clientAPIVersion As Double
    ''' <summary>
    ''' Compared with 1.026 and 1.028 in TransferFrameSections. Convert reads it before
    ''' TransferDefinitions, so those comparisons see the real output version rather than the
    ''' default 0.0, which would select the oldest setters.
    ''' </summary>
    Private ETABSVersion As Double
    ''' <summary>
    ''' Compared only with 1.028, and only in TransferFrameSections, where it picks between the
    ''' older getters and the ones that also return radius and mirror values.
    ''' </summary>
    Private SAPVersion As Double
    ''' <summary>
    ''' The four Available flags are set in TransferFrameSections from the version numbers read in
    ''' Convert.
    ''' </summary>
    Private ETABSFrameSectionRadiusAvailable As Boolean
    ''' <summary>
    ''' Can be True while the radius flag is False, which happens for output versions from 1.026 up
    ''' to 1.028. The channel and double-angle transfers treat that combination as the cue for their
    ''' _1 setters, which take a mirror value but no radius.
    ''' </summary>
    Private ETABSFrameSectionMirrorAvailable As Boolean
    Private SAPFrameSectionRadiusAvailable As Boolean
    ''' <summary>
    ''' Set only together with SAPFrameSectionRadiusAvailable, so the two always hold the same
    ''' value. Channels, double angles and tees still test both before they use their
    ''' radius-and-mirror getters.
    ''' </summary>
    Private SAPFrameSectionMirrorAvailable As Boolean

    ''' <summary>
    ''' Leaves every field at its default. The models, unit values, version numbers and flags only
    ''' hold meaning once Convert has assigned them, so the object is only useful through a call to
    ''' Convert.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Copies the model in inFileName from the application behind sapObj into the one behind
    ''' etabsObj, then saves it next to the input file. Any exception ends the run with a message
    ''' box and no save. Nonzero OAPI return codes do not throw; the item is simply skipped.
    ''' </summary>
    Friend Sub Convert(ByRef sapObj As CSiAPIv1.cOAPI, ByRef etabsObj As CSiAPIv1.cOAPI, ByVal inFileName As String)
        'We want the converted model to be as close as possible to
        'the original model.  To that end we will make converted model
        'units the same as the original model units.  This is controlled
        'in the InitializeNewModel() method calls in the code below.

        Try
            'Start Application
            myInputObj = sapObj
            ' Both handles are stored before either application starts. The output side starts
            ' later, only after the input file is open and its database units are known, because
            ' those units decide how the output model is initialised.
            myOutputObj = etabsObj
            ' The input application must be running before its SapModel can be fetched and the
            ' file opened in it.
            myInputObj.ApplicationStart()
            myInputModel = myInputObj.SapModel
            ' The file is opened before any units are read, so GetDatabaseUnits and
            ' GetPresentUnits below report this file's settings rather than those of whatever
            ' model the application held when it started.
            myInputModel.File.OpenFile(inFileName)

            'Determine input model database units
            myInputDBUnits = myInputModel.GetDatabaseUnits()
            ' The output database units always mirror the input's.
            myOutputDBUnits = myInputDBUnits
            'Start ETABS Application
            myOutputObj.ApplicationStart()
            ' As on the input side, SapModel is fetched only after ApplicationStart, so the model
            ' object belongs to the running output application.
            myOutputModel = myOutputObj.SapModel()
            ' Any unit value not greater than zero falls back to kip_in_F.
            If myInputDBUnits > 0 Then
                ' InitializeNewModel runs before NewBlank, so the blank model created next is
                ' already in the input's database units. Values read in those units then need no
                ' conversion on the way across.
                myOutputModel.InitializeNewModel(myOutputDBUnits)
            Else
                ' The same initialisation with the fixed fallback. NewBlank then creates the empty
                ' model in kip_in_F, and the present-units step below can still change the present
                ' units if the input's value is above zero.
                myOutputModel.InitializeNewModel(CSiAPIv1.eUnits.kip_in_F)
            End If
            ' Every definition below is added by name into this blank model.
            myOutputModel.File.NewBlank()
            ' A new helper is made on each Convert call. It is used only for the client version
            ' read on the next line.
            myHelper = New CSiAPIv1.Helper()
            ' These version numbers must be read before TransferDefinitions, because
            ' TransferFrameSections chooses API variants from them.
            clientAPIVersion = myHelper.GetOAPIVersionNumber()
            ' Read from the argument objects rather than the fields, which at this point refer to
            ' the same two applications. Of the three version numbers, only ETABSVersion and
            ' SAPVersion steer later choices.
            ETABSVersion = etabsObj.GetOAPIVersionNumber()
            ' Together with ETABSVersion this sets the input and output combination that
            ' TransferFrameSections turns into the four Available flags. For example, SAPVersion
            ' 1.027 with ETABSVersion 1.028 reads channels without a radius but writes them
            ' through SetChannel_2 with a radius of 0.0.
            SAPVersion = sapObj.GetOAPIVersionNumber()

            'Obtain input model present unit settings
            myInputPresentUnits = myInputModel.GetPresentUnits()
            'Set units of output model through variable myOutputPresentUnits
            'so that units of output model will be matched exactly to those of
            'input model.
            myOutputPresentUnits = myInputPresentUnits
            'Set present units output model, convert from myInputDBUnits
            If myInputPresentUnits > 0 Then
                ' Setting this before the transfers means every number passed across is read and
                ' written in the same units. If the input's present units are not above zero, the
                ' output keeps the units from InitializeNewModel.
                myOutputModel.SetPresentUnits(myOutputPresentUnits)
            End If

            ' Order matters here. Objects refer to properties by name, and assignments refer to
            ' objects by name.
            TransferDefinitions()
            ' Points are added first, then frames, links and areas by point name. This step needs
            ' the frame and link properties from TransferDefinitions, because each new frame or
            ' link names its property when it is added.
            TransferObjects()
            ' Writes restraints, springs, modifiers and loads onto the objects by their input
            ' names. It runs last because the load steps name the patterns added in
            ' TransferDefinitions, and the area step replaces the Default section that
            ' TransferObjects gave each area.
            TransferAssignments()
            ' The view is refreshed only after every transfer and before the save.
            RefreshView()

            'Create output model filename
            Dim outFileName As String = IO.Path.GetDirectoryName(inFileName) + IO.Path.DirectorySeparatorChar + IO.Path.GetFileNameWithoutExtension(inFileName) + outFileExt

            'Save output model with new filename and close
            myOutputModel.File.Save(outFileName)
        Catch e As Exception
            ' Only the exception message is shown. A partly built output model stays open in the
            ' output application and is not saved.
            MsgBox("An error occurred converting the data file." + Environment.NewLine + "Error Message: " + e.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Materials come first because frame and area properties name them.
    ''' </summary>
    Private Sub TransferDefinitions()
        ' Stays first because frame sections, link properties and area properties all name
        ' materials, and each of those setters refers to the material by its input name.
        TransferMaterials()
        ' Besides copying sections, this call sets the four Available flags. Any code that tested
        ' those flags would have to run after this call.
        TransferFrameSections()
        ' Link properties are created here so that TransferLink can name them when it adds link
        ' objects.
        TransferLinkSupportProperties()
        ' Creates the _Slab and _Wall pairs that TransferAreaSectionPropertyAssignments later
        ' assigns. The area objects themselves are first created on the Default section.
        TransferAreaProperties()
        ' Every load-assignment method in TransferAssignments names a pattern for each item, so
        ' the patterns are added here, before any object exists.
        TransferLoadPatterns()
    End Sub
    ''' <summary>
    ''' For each material, this copies the base definition, its type-specific and mechanical data,
    ''' its damping, and its weight or mass. Every read is taken at the material's first listed
    ''' temperature, Temp(0).
    ''' </summary>
    Private Sub TransferMaterials()
        ' The count filled by GetNameList. The loop below runs that many times, so a model with
        ' zero materials writes nothing.
        Dim mySAPMaterialNames As Int32
        Dim mySAPMaterialNameArr() As String
        ' Each material keeps its input name in the output. Sections and area properties written
        ' later refer to it by that same name.
        myInputModel.PropMaterial.GetNameList(mySAPMaterialNames, mySAPMaterialNameArr)

        ' Declared outside the loop, so it is not reset between materials. GetMaterial fills it,
        ' and it then picks the type-specific transfer for the current name.
        Dim matType As CSiAPIv1.eMatType
        Dim matSubType As Int32
        Dim gUnits As String
        Dim myColor As String
        Dim Temp As Double()
        ' The temperature count filled by GetTemp. Only the first entry of Temp is used below, so
        ' a material with several temperatures is copied with its first listed one alone.
        Dim matTempsC As Int32

        ' Each iteration handles one material from start to finish: base definition, type-specific
        ' data, damping, then weight or mass, all at the same temperature.
        For i As Int32 = 0 To mySAPMaterialNames - 1
            'Add material to output model from materials in input model
            If myInputModel.PropMaterial.GetMaterial(mySAPMaterialNameArr(i), matType, matSubType, gUnits, myColor) = 0 Then
                ' The base material is written only when it was read. The steps that follow run
                ' either way.
                myOutputModel.PropMaterial.SetMaterial(mySAPMaterialNameArr(i), matType, matSubType, gUnits, myColor)
            End If
            ' Only Temp(0) is used below, so data at any other temperature is not transferred.
            myInputModel.PropMaterial.GetTemp(mySAPMaterialNameArr(i), matTempsC, Temp)

            'Add material Temperature Dependent properties from input model to output model
            Select Case matType
                ' The material type picks one of seven type-specific transfers. A type with no
                ' Case here gets none of them and goes straight on to damping and weight. Each
                ' Case declares its own retVal, which VB allows because every Case is a separate
                ' block.
                Case CSiAPIv1.eMatType.Aluminum
                    Dim retVal As Boolean
                    ' Passes the name and the first temperature. The result only reports whether
                    ' the base aluminum data was read, and the loop goes on to damping either way.
                    retVal = TransferMatAluminumProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.ColdFormed
                    Dim retVal As Boolean
                    retVal = TransferMatColdFormedProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.Concrete
                    Dim retVal As Boolean
                    ' Concrete's curve copy depends on Temp_SSType, while rebar, steel and tendon
                    ' depend on Temp_SSCT. See the individual transfer functions.
                    retVal = TransferMatConcreteProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.NoDesign
                    Dim retVal As Boolean
                    retVal = TransferMatNoDesignProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.Rebar
                    Dim retVal As Boolean
                    retVal = TransferMatRebarProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.Steel
                    Dim retVal As Boolean
                    retVal = TransferMatSteelProp(mySAPMaterialNameArr(i), Temp(0))
                Case CSiAPIv1.eMatType.Tendon
                    Dim retVal As Boolean
                    retVal = TransferMatTendonProp(mySAPMaterialNameArr(i), Temp(0))
            End Select

            ' In VB, a local declared inside a loop without an initialiser keeps its last value
            ' between iterations. These are written out only right after GetDamping has returned 0
            ' for the current material, so an older material's values never reach the output.
            Dim dampRatio, dampK1, dampK2, dampT, dampTDeg As Double

            'Add material Damping Dependent properties from input model to output model
            If myInputModel.PropMaterial.GetDamping(mySAPMaterialNameArr(i), dampRatio, dampK1, dampK2, dampT, dampTDeg, Temp(0)) = 0 Then
                ' SetDamping takes no temperature here, so the damping read at Temp(0) becomes the
                ' material's damping in the output.
                myOutputModel.PropMaterial.SetDamping(mySAPMaterialNameArr(i), dampRatio, dampK1, dampK2, dampT, dampTDeg)
            End If

            'Add material Mass and Weight
            Dim wtPerVol As Double = 0.0
            Dim massPerVol As Double = 0.0
            ' Read at Temp(0), like every other value in this loop.
            If myInputModel.PropMaterial.GetWeightAndMass(mySAPMaterialNameArr(i), wtPerVol, massPerVol, Temp(0)) = 0 Then
                ' Only one of the two values is sent: the mass with option 2 when the weight is
                ' zero, otherwise the weight with option 1.
                If wtPerVol = 0.0 Then
                    ' For example, a read of wtPerVol = 0.0 and massPerVol = 0.25 writes 0.25 with
                    ' option 2. A read of wtPerVol = 490 writes 490 with option 1, and massPerVol
                    ' is not sent.
                    myOutputModel.PropMaterial.SetWeightAndMass(mySAPMaterialNameArr(i), 2, massPerVol)
                Else
                    myOutputModel.PropMaterial.SetWeightAndMass(mySAPMaterialNameArr(i), 1, wtPerVol)
                End If
            End If
        Next i
    End Sub
    ''' <summary>
    ''' Each TransferMat function returns True once its base type-specific data was copied, whatever
    ''' happens to the mechanical properties or the curve afterwards.
    ''' </summary>
    Private Function TransferMatAluminumProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim FC As Int32
        Dim TypeC As String
        Dim dU1 As Double
        Dim dU2 As Double
        Dim dU3 As Double
        Dim dU4 As Double
        Dim FC1 As Int32
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double

        ' A nonzero return skips everything in this function, including the base set, the
        ' mechanical properties and the curve, and retVal stays False.
        If myInputModel.PropMaterial.GetOAluminum(MyName, FC, TypeC, dU1, dU2, dU3, dU4, FC1, Temp) = 0 Then
            ' retVal depends only on the read above. The setter's return code is not captured.
            myOutputModel.PropMaterial.SetOAluminum(MyName, FC, TypeC, dU1, dU2, dU3, dU4, FC1)
            retVal = True
            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            ' The subtype is read again here from the input model because TransferMaterials does
            ' not pass its own matSubType down. Only matSubType is used; mType is filled and left
            ' alone.
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            ' Subtypes 0 to 3 go to the isotropic, orthotropic, anisotropic and uniaxial copies.
            ' Any other subtype copies none of them.
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' Aluminum copies its curve whenever this read returns 0, with no curve-type test,
            ' unlike concrete, rebar, steel and tendon.
            If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatColdFormedProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_dFy As Double
        Dim Temp_dFu As Double
        Dim Temp_FC As Int32
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double
        ' Cold-formed data is three values at the given temperature, and the same three are
        ' written back in the same order.
        If myInputModel.PropMaterial.GetOColdFormed(MyName, Temp_dFy, Temp_dFu, Temp_FC, Temp) = 0 Then
            myOutputModel.PropMaterial.SetOColdFormed(MyName, Temp_dFy, Temp_dFu, Temp_FC)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            ' The same subtype dispatch as the aluminum transfer. Subtypes 0 to 3 pick isotropic,
            ' orthotropic, anisotropic or uniaxial, and any other subtype writes no mechanical
            ' properties.
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' As for aluminum, the curve is copied with no curve-type test.
            If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatConcreteProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_FC As Double
        Dim Temp_IsLightweight As Boolean
        Dim Temp_dFcs As Double
        Dim Temp_SSType As Int32
        Dim Temp_SSHysType As Int32
        Dim Temp_StrainAtFc As Double
        Dim Temp_StrainUltimate As Double
        Dim Temp_FinalSlope As Double
        Dim Temp_FrictionAngle As Double
        Dim Temp_DilatationalAngle As Double
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double
        ' The _1 getter and setter take the same values in the same order. Every value read is
        ' written back unchanged, except the temperature, which the setter does not take.
        If myInputModel.PropMaterial.GetOConcrete_1(MyName, Temp_FC, Temp_IsLightweight, Temp_dFcs, Temp_SSType, Temp_SSHysType, Temp_StrainAtFc, Temp_StrainUltimate, Temp_FinalSlope, Temp_FrictionAngle, Temp_DilatationalAngle, Temp) = 0 Then
            myOutputModel.PropMaterial.SetOConcrete_1(MyName, Temp_FC, Temp_IsLightweight, Temp_dFcs, Temp_SSType, Temp_SSHysType, Temp_StrainAtFc, Temp_StrainUltimate, Temp_FinalSlope, Temp_FrictionAngle, Temp_DilatationalAngle)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            ' The same subtype dispatch as the other material transfers; any subtype outside 0 to
            ' 3 skips the mechanical properties.
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' The stress-strain curve is copied only when Temp_SSType is 0. With any other value
            ' no curve is written.
            If Temp_SSType = 0 Then
                If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                    myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
                End If
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatNoDesignProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_FrictionAngle As Double
        Dim Temp_DilatationalAngle As Double
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double
        ' Only two values are read, and both are written back unchanged.
        If myInputModel.PropMaterial.GetONoDesign(MyName, Temp_FrictionAngle, Temp_DilatationalAngle, Temp) = 0 Then
            myOutputModel.PropMaterial.SetONoDesign(MyName, Temp_FrictionAngle, Temp_DilatationalAngle)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' Copied whenever the read returns 0, as for aluminum and cold-formed.
            If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatRebarProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_FY As Double
        Dim Temp_FU As Double
        Dim Temp_EFY As Double
        Dim Temp_EFY1 As Double
        Dim Temp_SSCT As Int32
        Dim Temp_SSHT As Int32
        Dim Temp_SHARD As Double
        Dim Temp_SHARDU As Double
        Dim Temp_FCRACK As Double
        Dim Temp_UseCaltransSSDefaults As Boolean
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double

        ' Every value read here goes to SetORebar_1 in the same order. Temp_SSCT is also kept for
        ' the curve test below.
        If myInputModel.PropMaterial.GetORebar_1(MyName, Temp_FY, Temp_FU, Temp_EFY, Temp_EFY1, Temp_SSCT, Temp_SSHT, Temp_SHARD, Temp_SHARDU, Temp_FCRACK, Temp_UseCaltransSSDefaults, Temp) = 0 Then
            myOutputModel.PropMaterial.SetORebar_1(MyName, Temp_FY, Temp_FU, Temp_EFY, Temp_EFY1, Temp_SSCT, Temp_SSHT, Temp_SHARD, Temp_SHARDU, Temp_FCRACK, Temp_UseCaltransSSDefaults)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            ' The same subtype dispatch as the other material transfers.
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' The curve is copied only when Temp_SSCT is 0.
            If Temp_SSCT = 0 Then
                If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                    myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
                End If
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatSteelProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_FY As Double
        Dim Temp_FU As Double
        Dim Temp_EFY As Double
        Dim Temp_EFY1 As Double
        Dim Temp_SSCT As Int32
        Dim Temp_SSHT As Int32
        Dim Temp_SHARD As Double
        Dim Temp_SHARDU As Double
        Dim Temp_FCRACK As Double
        Dim Temp_FinalSlope As Double
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double
        ' The steel values go to SetOSteel_1 in read order. Temp_SSCT then decides whether the
        ' curve is copied.
        If myInputModel.PropMaterial.GetOSteel_1(MyName, Temp_FY, Temp_FU, Temp_EFY, Temp_EFY1, Temp_SSCT, Temp_SSHT, Temp_SHARD, Temp_SHARDU, Temp_FCRACK, Temp_FinalSlope, Temp) = 0 Then
            myOutputModel.PropMaterial.SetOSteel_1(MyName, Temp_FY, Temp_FU, Temp_EFY, Temp_EFY1, Temp_SSCT, Temp_SSHT, Temp_SHARD, Temp_SHARDU, Temp_FCRACK, Temp_FinalSlope)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' The curve is copied only when Temp_SSCT is 0.
            If Temp_SSCT = 0 Then
                If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                    myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
                End If
            End If
        End If
        Return retVal
    End Function
    Private Function TransferMatTendonProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim Temp_FY As Double
        Dim Temp_FU As Double
        Dim Temp_SSCT As Int32
        Dim Temp_SSHT As Int32
        Dim Temp_FinalSlope As Double
        Dim StrainC As Int32
        Dim PointID As Int32()
        Dim Strain As Double()
        Dim Stress As Double()
        Dim SectName As String = ""
        Dim retVal As Boolean = False
        Dim RebarArea As Double

        ' Tendon data is read and written in the same order. As for steel, Temp_SSCT later decides
        ' whether the curve is copied.
        If myInputModel.PropMaterial.GetOTendon_1(MyName, Temp_FY, Temp_FU, Temp_SSCT, Temp_SSHT, Temp_FinalSlope, Temp) = 0 Then
            myOutputModel.PropMaterial.SetOTendon_1(MyName, Temp_FY, Temp_FU, Temp_SSCT, Temp_SSHT, Temp_FinalSlope)
            retVal = True

            'Add material Orthotropic property from input model to output model
            Dim mType As CSiAPIv1.eMatType
            Dim matSubType As Int32
            myInputModel.PropMaterial.GetTypeOAPI(MyName, mType, matSubType)
            Dim retVal2 As Boolean
            Select Case matSubType
                Case 0
                    retVal2 = TransferMatIsotropicProp(MyName, Temp)
                Case 1
                    retVal2 = TransferMatOrthotropicProp(MyName, Temp)
                Case 2
                    retVal2 = TransferMatAnisotropicProp(MyName, Temp)
                Case 3
                    retVal2 = TransferMatUniaxialProp(MyName, Temp)
            End Select

            ' The curve is copied only when Temp_SSCT is 0.
            If Temp_SSCT = 0 Then
                If myInputModel.PropMaterial.GetSSCurve(MyName, StrainC, PointID, Strain, Stress, SectName, RebarArea, Temp) = 0 Then
                    myOutputModel.PropMaterial.SetSSCurve(MyName, StrainC, PointID, Strain, Stress)
                End If
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Called from each type-specific transfer when the material subtype is 0. It copies the four
    ''' scalar properties E, U, A and G read at the given temperature.
    ''' </summary>
    Private Function TransferMatIsotropicProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim retVal As Boolean = False

        Dim E As Double
        Dim U As Double
        Dim A As Double
        Dim G As Double
        ' A nonzero return writes nothing and returns False. The caller stores the result and
        ' carries on.
        If myInputModel.PropMaterial.GetMPIsotropic(MyName, E, U, A, G, Temp) = 0 Then
            myOutputModel.PropMaterial.SetMPIsotropic(MyName, E, U, A, G)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Used for subtype 1. It copies the three-entry E, U, A and G arrays read at the given
    ''' temperature.
    ''' </summary>
    Private Function TransferMatOrthotropicProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim retVal As Boolean

        ' Each array is preallocated with three entries, indexes 0 to 2.
        Dim E(2) As Double
        Dim U(2) As Double
        Dim A(2) As Double
        Dim G(2) As Double
        retVal = False
        ' The getter fills the preallocated arrays, and they go straight to the setter.
        If myInputModel.PropMaterial.GetMPOrthotropic(MyName, E, U, A, G, Temp) = 0 Then
            myOutputModel.PropMaterial.SetMPOrthotropic(MyName, E, U, A, G)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Used for subtype 2. The arrays are sized before the getter fills them.
    ''' </summary>
    Private Function TransferMatAnisotropicProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim retVal As Boolean

        ' The arrays are preallocated with 3, 15, 6 and 3 entries (E, U, A and G).
        Dim E(2) As Double
        Dim U(14) As Double
        Dim A(5) As Double
        Dim G(2) As Double
        retVal = False
        ' Written back unchanged when the read returns 0.
        If myInputModel.PropMaterial.GetMPAnisotropic(MyName, E, U, A, G, Temp) = 0 Then
            myOutputModel.PropMaterial.SetMPAnisotropic(MyName, E, U, A, G)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Used for subtype 3. Only E and A are read and written here.
    ''' </summary>
    Private Function TransferMatUniaxialProp(ByVal MyName As String, ByVal Temp As Double) As Boolean
        Dim retVal As Boolean = False
        Dim E As Double
        Dim A As Double
        ' A nonzero return writes nothing and returns False.
        If myInputModel.PropMaterial.GetMPUniaxial(MyName, E, A, Temp) = 0 Then
            myOutputModel.PropMaterial.SetMPUniaxial(MyName, E, A)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Copies frame sections in two passes over one name list. It first decides from the version
    ''' numbers which getter and setter variants each side may use.
    ''' </summary>
    Private Sub TransferFrameSections()
        ' Starts at zero with an empty array, so both passes do nothing unless GetNameList fills
        ' them.
        Dim mySAPFrameSections As Int32 = 0
        Dim mySAPFrameSectionNames() As String = {}
        Dim j As Int32
        Dim mType As CSiAPIv1.eFramePropType

        myInputModel.PropFrame.GetNameList(mySAPFrameSections, mySAPFrameSectionNames)

        'Determine if frame section properties include the parameters "Radius" and "Mirror2/3".
        ETABSFrameSectionRadiusAvailable = False
        ETABSFrameSectionMirrorAvailable = False
        SAPFrameSectionRadiusAvailable = False
        SAPFrameSectionMirrorAvailable = False

        ' Chooses which frame-section setters the output side may call. Version 1.028 or later
        ' enables both radius and mirror, 1.026 up to 1.028 enables mirror only, and anything
        ' older enables neither. For example, ETABSVersion 1.027 sends channels through
        ' SetChannel_1.
        If ETABSVersion >= 1.028 Then
            ETABSFrameSectionRadiusAvailable = True
            ETABSFrameSectionMirrorAvailable = True
        Else
            ETABSFrameSectionRadiusAvailable = False
            ' For example, output versions 1.026 and 1.027 reach this test and end with mirror
            ' True and radius False.
            If ETABSVersion >= 1.026 Then
                ETABSFrameSectionMirrorAvailable = True
            Else
                ETABSFrameSectionMirrorAvailable = False
            End If
        End If

        ' On the input side both flags are set together, so the radius-and-mirror getters are used
        ' only from version 1.028.
        If SAPVersion >= 1.028 Then
            SAPFrameSectionRadiusAvailable = True
            SAPFrameSectionMirrorAvailable = True
        End If

        ' The first pass creates the standalone shapes and copies each section's modifiers. Types
        ' not listed here get only the modifier step; the auto select, built-up and variable
        ' sections are made in the second pass, which copies their modifiers then.
        For j = 0 To mySAPFrameSections - 1
            ' The type is read here and read again in the second pass. Both passes share the mType
            ' variable.
            myInputModel.PropFrame.GetTypeOAPI(mySAPFrameSectionNames(j), mType)
            Select Case mType
                Case CSiAPIv1.eFramePropType.Angle
                    Dim retVal As Boolean
                    retVal = TransferFrameAngleSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Box
                    Dim retVal As Boolean
                    retVal = TransferFrameBoxSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Channel
                    Dim retVal As Boolean
                    retVal = TransferFrameChannelSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Circle
                    Dim retVal As Boolean
                    retVal = TransferFrameCircleSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.DbChannel
                    Dim retVal As Boolean
                    retVal = TransferFrameDbChannelSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.DblAngle
                    Dim retVal As Boolean
                    retVal = TransferFrameDblAngleSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.General
                    Dim retVal As Boolean
                    ' General sections carry their section properties as numbers, so they are
                    ' copied as read rather than rebuilt from shape dimensions.
                    retVal = TransferFrameGeneralSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.I
                    Dim retVal As Boolean
                    retVal = TransferFrameISection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Pipe
                    Dim retVal As Boolean
                    ' Pipes pick their setter by the section's material, like angles, tubes and
                    ' tees.
                    retVal = TransferFramePipeSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Rectangular
                    Dim retVal As Boolean
                    retVal = TransferFrameRectangularSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.T
                    Dim retVal As Boolean
                    retVal = TransferFrameTSection(mySAPFrameSectionNames(j))
            End Select
            Dim retVal2 As Boolean
            ' Runs after the shape transfer for the same name, so a section made in this pass
            ' already exists when its modifiers are written.
            retVal2 = TransferFrameSectionModifier(mySAPFrameSectionNames(j))
        Next j

        ' The second pass starts only after every standalone shape exists. Auto-select lists,
        ' cover-plated base sections and non-prismatic start and end sections can then refer to
        ' those shapes by name.
        For j = 0 To mySAPFrameSections - 1
            myInputModel.PropFrame.GetTypeOAPI(mySAPFrameSectionNames(j), mType)
            Select Case mType
                Case CSiAPIv1.eFramePropType.Auto
                    Dim retVal As Boolean
                    retVal = TransferFrameAutoSection(mySAPFrameSectionNames(j))
                    ' Modifiers are copied only when the section itself was written.
                    If retVal Then TransferFrameSectionModifier(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.BuiltupICoverplate
                    Dim retVal As Boolean
                    retVal = TransferFrameBuiltupICoverplateSection(mySAPFrameSectionNames(j))
                    If retVal Then TransferFrameSectionModifier(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.Variable
                    Dim retVal As Boolean
                    retVal = TransferFrameVariableSection(mySAPFrameSectionNames(j))
                    If retVal Then TransferFrameSectionModifier(mySAPFrameSectionNames(j))
                ' These types were created in the first pass, so the rebar setters here write onto
                ' sections that already exist in the output.
                Case CSiAPIv1.eFramePropType.Rectangular, CSiAPIv1.eFramePropType.Circle
                    Dim retVal1 As Boolean
                    ' Rectangular and circular sections try both beam and column rebar reads. Each
                    ' one is written only when its own read returns 0.
                    retVal1 = TransferFrameRebarBeamSection(mySAPFrameSectionNames(j))
                    Dim retVal2 As Boolean
                    retVal2 = TransferFrameRebarColumnSection(mySAPFrameSectionNames(j))
                Case CSiAPIv1.eFramePropType.I, CSiAPIv1.eFramePropType.Angle
                    Dim retVal1 As Boolean
                    retVal1 = TransferFrameIAngleRebarSection(mySAPFrameSectionNames(j))
            End Select
        Next j
    End Sub
    ''' <summary>
    ''' Returns True whenever the input read succeeds. Which output setter ran, and what it
    ''' returned, does not change the result.
    ''' </summary>
    Private Function TransferFrameAngleSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean
        Dim Temp_MatProp As String
        Dim Temp_FileName As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Tf As Double
        Dim Temp_Tw As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        Dim Temp_R As Double
        Dim matType As CSiAPIv1.eMatType
        Dim matColor As Int32, matNotes As String, matGUID As String
        retVal = False
        ' When the older getter is used, Temp_R stays 0.0. Any radius-taking setter below then
        ' receives 0.0.
        If SAPFrameSectionRadiusAvailable = True Then
            ' The _1 getter also returns the radius. It is used only when the input version is
            ' 1.028 or later.
            retError = myInputModel.PropFrame.GetAngle_1(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetAngle(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            'Add frame section definition from input model to output model
            retError = myInputModel.PropMaterial.GetMaterial(Temp_MatProp, matType, matColor, matNotes, matGUID)
            ' The output setter depends on the material of the section. Steel and concrete have
            ' their own setters, and every other material uses the generic angle call.
            Select Case matType
                Case CSiAPIv1.eMatType.Steel
                    If ETABSFrameSectionRadiusAvailable = True Then
                        ' Steel angles use the steel setter only when the output supports a
                        ' radius. Otherwise they use the plain SetAngle, which takes no radius.
                        retError = myOutputModel.PropFrame.SetSteelAngle(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, False, False, Temp_TColor, Temp_TNotes, Temp_GUID)
                    Else
                        retError = myOutputModel.PropFrame.SetAngle(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
                    End If
                Case CSiAPIv1.eMatType.Concrete
                    ' Concrete angles take the concrete L setter at every output version.
                    retError = myOutputModel.PropFrame.SetConcreteL(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Tw, False, False, Temp_TColor, Temp_TNotes, Temp_GUID)
                Case Else
                    If ETABSFrameSectionRadiusAvailable = True Then
                        retError = myOutputModel.PropFrame.SetAngle_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
                    Else
                        retError = myOutputModel.PropFrame.SetAngle(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
                    End If
            End Select
            ' Set after whichever of the three setters ran. The setter's code is kept in retError
            ' and does not affect the return.
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameBoxSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Tf As Double
        Dim Temp_Tw As Double
        Dim Temp_R As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        Dim matType As CSiAPIv1.eMatType
        Dim matColor As Int32, matNotes As String, matGUID As String
        ' The same radius choice as for angles. On the older getter Temp_R stays 0.0.
        If SAPFrameSectionRadiusAvailable = True Then
            retError = myInputModel.PropFrame.GetTube_1(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetTube(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            retError = myInputModel.PropMaterial.GetMaterial(Temp_MatProp, matType, matColor, matNotes, matGUID)
            ' Concrete tubes become concrete boxes. Every other material takes the tube setter,
            ' with radius when the output supports it.
            If matType = CSiAPIv1.eMatType.Concrete Then
                retError = myOutputModel.PropFrame.SetConcreteBox(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                If ETABSFrameSectionRadiusAvailable = True Then
                    retError = myOutputModel.PropFrame.SetTube_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
                Else
                    retError = myOutputModel.PropFrame.SetTube(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
                End If
            End If
            ' True whenever the tube read succeeded, whichever setter then ran.
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameChannelSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Tf As Double
        Dim Temp_Tw As Double
        Dim Temp_R As Double
        Dim Temp_Mirror As Boolean
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Mirror is only read through GetChannel_2. On the older path Temp_Mirror stays False and
        ' is passed on as False.
        If SAPFrameSectionRadiusAvailable = True And SAPFrameSectionMirrorAvailable = True Then
            retError = myInputModel.PropFrame.GetChannel_2(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetChannel(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            ' SetChannel_2 needs both output flags. Mirror-only support falls back to
            ' SetChannel_1, which has no radius.
            If ETABSFrameSectionRadiusAvailable = True And ETABSFrameSectionMirrorAvailable = True Then
                ' For example, with output 1.028 and input 1.027, GetChannel leaves Temp_R at 0.0
                ' and Temp_Mirror False, and SetChannel_2 writes both of those defaults.
                retError = myOutputModel.PropFrame.SetChannel_2(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_R, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                If ETABSFrameSectionMirrorAvailable = True Then
                    retError = myOutputModel.PropFrame.SetChannel_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
                Else
                    ' Output versions below 1.026 get only the basic dimensions. Any radius or
                    ' mirror value read from the input is not passed on.
                    retError = myOutputModel.PropFrame.SetChannel(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_TColor, Temp_TNotes, Temp_GUID)
                End If
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameCircleSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_Rad As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Circles have a single getter and setter, so no version flag applies.
        retError = myInputModel.PropFrame.GetCircle(MyName, Temp_FileName, Temp_MatProp, Temp_Rad, Temp_TColor, Temp_TNotes, Temp_GUID)
        If retError = 0 Then
            retError = myOutputModel.PropFrame.SetCircle(MyName, Temp_MatProp, Temp_Rad, Temp_TColor, Temp_TNotes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameDbChannelSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Tf As Double
        Dim Temp_Tw As Double
        Dim Temp_Dis As Double
        Dim Temp_R As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Double channels carry a radius but no mirror, so only the radius flags pick the getter
        ' and setter.
        If SAPFrameSectionRadiusAvailable = True Then
            retError = myInputModel.PropFrame.GetDblChannel_1(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetDblChannel(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            ' When the output lacks radius support, Temp_R is not passed on.
            If ETABSFrameSectionRadiusAvailable = True Then
                retError = myOutputModel.PropFrame.SetDblChannel_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                retError = myOutputModel.PropFrame.SetDblChannel(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_TColor, Temp_TNotes, Temp_GUID)
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameDblAngleSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Tf As Double
        Dim Temp_Tw As Double
        Dim Temp_Dis As Double
        Dim Temp_R As Double
        Dim Temp_Mirror As Boolean
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' As for channels, Temp_R and Temp_Mirror are only filled by the _2 getter. Otherwise they
        ' stay 0.0 and False.
        If SAPFrameSectionRadiusAvailable = True And SAPFrameSectionMirrorAvailable = True Then
            retError = myInputModel.PropFrame.GetDblAngle_2(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_R, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetDblAngle(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            ' The same three-way choice as for channels. Both flags use _2, mirror-only uses _1,
            ' and neither uses the basic setter.
            If ETABSFrameSectionRadiusAvailable = True And ETABSFrameSectionMirrorAvailable = True Then
                retError = myOutputModel.PropFrame.SetDblAngle_2(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_R, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                If ETABSFrameSectionMirrorAvailable = True Then
                    retError = myOutputModel.PropFrame.SetDblAngle_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_Mirror, Temp_TColor, Temp_TNotes, Temp_GUID)
                Else
                    retError = myOutputModel.PropFrame.SetDblAngle(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Tf, Temp_Tw, Temp_Dis, Temp_TColor, Temp_TNotes, Temp_GUID)
                End If
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameGeneralSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_Area As Double
        Dim Temp_AS2 As Double
        Dim Temp_AS3 As Double
        Dim Temp_TorsConst As Double
        Dim Temp_I22 As Double
        Dim Temp_I33 As Double
        Dim Temp_S22 As Double
        Dim Temp_S33 As Double
        Dim Temp_Z22 As Double
        Dim Temp_Z33 As Double
        Dim Temp_R22 As Double
        Dim Temp_R33 As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Every section property read is written back in the same order. Only the file name is not
        ' passed to the setter.
        retError = myInputModel.PropFrame.GetGeneral(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Area, Temp_AS2, Temp_AS3, Temp_TorsConst, Temp_I22, Temp_I33, Temp_S22, Temp_S33, Temp_Z22, Temp_Z33, Temp_R22, Temp_R33, Temp_TColor, Temp_TNotes, Temp_GUID)
        If retError = 0 Then
            retError = myOutputModel.PropFrame.SetGeneral(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_Area, Temp_AS2, Temp_AS3, Temp_TorsConst, Temp_I22, Temp_I33, Temp_S22, Temp_S33, Temp_Z22, Temp_Z33, Temp_R22, Temp_R33, Temp_TColor, Temp_TNotes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameISection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_TF As Double
        Dim Temp_TW As Double
        Dim Temp_T2B As Double
        Dim Temp_TFB As Double
        Dim Temp_R As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' The _1 getter adds Temp_R. Every other dimension, including the separate Temp_T2B and
        ' Temp_TFB, is read the same way in both variants.
        If SAPFrameSectionRadiusAvailable = True Then
            retError = myInputModel.PropFrame.GetISection_1(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_T2B, Temp_TFB, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetISection(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_T2B, Temp_TFB, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            If ETABSFrameSectionRadiusAvailable = True Then
                retError = myOutputModel.PropFrame.SetISection_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_T2B, Temp_TFB, Temp_R, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                retError = myOutputModel.PropFrame.SetISection(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_T2B, Temp_TFB, Temp_TColor, Temp_TNotes, Temp_GUID)
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFramePipeSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim matType As CSiAPIv1.eMatType
        Dim matColor As Int32, matNotes As String, matGUID As String
        Dim Temp_Dia As Double
        Dim Temp_TP As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Pipes have one getter, with no version choice.
        retError = myInputModel.PropFrame.GetPipe(MyName, Temp_FileName, Temp_MatProp, Temp_Dia, Temp_TP, Temp_TColor, Temp_TNotes, Temp_GUID)
        If retError = 0 Then
            ' The material type decides between the concrete and generic pipe setters.
            myInputModel.PropMaterial.GetMaterial(Temp_MatProp, matType, matColor, matNotes, matGUID)
            ' Concrete pipes use the concrete setter. All other materials use SetPipe.
            If matType = CSiAPIv1.eMatType.Concrete Then
                retError = myOutputModel.PropFrame.SetConcretePipe(MyName, Temp_MatProp, Temp_Dia, Temp_TP, Temp_TColor, Temp_TNotes, Temp_GUID)
            Else
                retError = myOutputModel.PropFrame.SetPipe(MyName, Temp_MatProp, Temp_Dia, Temp_TP, Temp_TColor, Temp_TNotes, Temp_GUID)
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameRectangularSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Rectangles are copied in the first pass, and any beam or column rebar is added in the
        ' second.
        retError = myInputModel.PropFrame.GetRectangle(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TColor, Temp_TNotes, Temp_GUID)
        If retError = 0 Then
            retError = myOutputModel.PropFrame.SetRectangle(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TColor, Temp_TNotes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameTSection(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean
        Dim Temp_FileName As String
        Dim Temp_MatProp As String
        Dim Temp_T3 As Double
        Dim Temp_T2 As Double
        Dim Temp_TF As Double
        Dim Temp_TW As Double
        Dim Temp_R As Double
        Dim Temp_Mirror2 As Boolean
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        Dim matType As CSiAPIv1.eMatType
        Dim matColor As Int32, matNotes As String, matGUID As String
        retVal = False
        ' Temp_R and Temp_Mirror2 are filled only when both input flags are set.
        If SAPFrameSectionRadiusAvailable = True And SAPFrameSectionMirrorAvailable = True Then
            retError = myInputModel.PropFrame.GetTee_1(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_R, Temp_Mirror2, Temp_TColor, Temp_TNotes, Temp_GUID)
        Else
            retError = myInputModel.PropFrame.GetTee(MyName, Temp_FileName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_TColor, Temp_TNotes, Temp_GUID)
        End If
        If retError = 0 Then
            ' The material type picks among the steel, concrete and generic tee setters, as for
            ' angles.
            retError = myInputModel.PropMaterial.GetMaterial(Temp_MatProp, matType, matColor, matNotes, matGUID)
            Select Case matType
                Case CSiAPIv1.eMatType.Steel
                    If ETABSFrameSectionRadiusAvailable = True And ETABSFrameSectionMirrorAvailable = True Then
                        ' Steel tees use SetSteelTee only when the output supports both radius and
                        ' mirror. Otherwise they fall back to SetTee with the basic dimensions.
                        retError = myOutputModel.PropFrame.SetSteelTee(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_R, Temp_Mirror2, Temp_TColor, Temp_TNotes, Temp_GUID)
                    Else
                        retError = myOutputModel.PropFrame.SetTee(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_TColor, Temp_TNotes, Temp_GUID)
                    End If
                Case CSiAPIv1.eMatType.Concrete
                    retError = myOutputModel.PropFrame.SetConcreteTee(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_TW, Temp_Mirror2, Temp_TColor, Temp_TNotes, Temp_GUID)
                Case Else
                    If ETABSFrameSectionRadiusAvailable = True And ETABSFrameSectionMirrorAvailable = True Then
                        retError = myOutputModel.PropFrame.SetTee_1(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_R, Temp_Mirror2, Temp_TColor, Temp_TNotes, Temp_GUID)
                    Else
                        retError = myOutputModel.PropFrame.SetTee(MyName, Temp_MatProp, Temp_T3, Temp_T2, Temp_TF, Temp_TW, Temp_TColor, Temp_TNotes, Temp_GUID)
                    End If
            End Select
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Copies the section's modifier array, sized by the getter.
    ''' </summary>
    Private Function TransferFrameSectionModifier(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Mods() As Double
        ' The getter sizes Temp_Mods, so however many modifiers the input reports are written back
        ' unchanged.
        If myInputModel.PropFrame.GetModifiers(MyName, Temp_Mods) = 0 Then
            myOutputModel.PropFrame.SetModifiers(MyName, Temp_Mods)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Auto-select lists name other sections, so this runs in the second pass.
    ''' </summary>
    Private Function TransferFrameAutoSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_NumSections As Int32
        Dim Temp_SectionNames() As String
        Dim Temp_AutoStartSection As String
        Dim Temp_AutoSelectType As String
        Dim Temp_AutoLabel As String
        ' The member list and start section are copied by name. They resolve in the output because
        ' the first pass created those sections before this one runs.
        If myInputModel.PropFrame.GetAutoSelectSteel(MyName, Temp_NumSections, Temp_SectionNames, Temp_AutoStartSection, Temp_AutoSelectType, Temp_AutoLabel) = 0 Then
            myOutputModel.PropFrame.SetAutoSelectSteel(MyName, Temp_NumSections, Temp_SectionNames, Temp_AutoStartSection, Temp_AutoSelectType, Temp_AutoLabel)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameBuiltupICoverplateSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_SectName As String
        Dim Temp_FyTopFlange As Double
        Dim Temp_FyWeb As Double
        Dim Temp_FyBotFlange As Double
        Dim Temp_TcTop As Double
        Dim Temp_BcTop As Double
        Dim Temp_MatPropTop As String
        Dim Temp_TcBot As Double
        Dim Temp_BcBot As Double
        Dim Temp_MatPropBot As String
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' Temp_SectName names the base section, which the first pass has already created.
        If myInputModel.PropFrame.GetCoverPlatedI(MyName, Temp_SectName, Temp_FyTopFlange, Temp_FyWeb, Temp_FyBotFlange, Temp_TcTop, Temp_BcTop, Temp_MatPropTop, Temp_TcBot, Temp_BcBot, Temp_MatPropBot, Temp_TColor, Temp_TNotes, Temp_GUID) = 0 Then
            myOutputModel.PropFrame.SetCoverPlatedI(MyName, Temp_SectName, Temp_FyTopFlange, Temp_FyWeb, Temp_FyBotFlange, Temp_TcTop, Temp_BcTop, Temp_MatPropTop, Temp_TcBot, Temp_BcBot, Temp_MatPropBot, Temp_TColor, Temp_TNotes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Non-prismatic segments name start and end sections, which must already exist.
    ''' </summary>
    Private Function TransferFrameVariableSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_StartSec() As String
        Dim Temp_EndSec() As String
        Dim Temp_MyLength() As Double
        Dim Temp_MyType() As Int32
        Dim Temp_EI33() As Int32
        Dim Temp_EI22() As Int32
        Dim Temp_NumSections As Int32
        Dim Temp_TColor As Int32
        Dim Temp_TNotes As String
        Dim Temp_GUID As String
        ' The getter fills every segment array with Temp_NumSections entries, and they are written
        ' back unchanged. The start and end names resolve to sections from the first pass.
        If myInputModel.PropFrame.GetNonPrismatic(MyName, Temp_NumSections, Temp_StartSec, Temp_EndSec, Temp_MyLength, Temp_MyType, Temp_EI33, Temp_EI22, Temp_TColor, Temp_TNotes, Temp_GUID) = 0 Then
            myOutputModel.PropFrame.SetNonPrismatic(MyName, Temp_NumSections, Temp_StartSec, Temp_EndSec, Temp_MyLength, Temp_MyType, Temp_EI33, Temp_EI22, Temp_TColor, Temp_TNotes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameRebarBeamSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_MatProp As String
        Dim Temp_MatCover As String
        Dim Temp_CoverTop As Double
        Dim Temp_CoverBot As Double
        Dim Temp_TopLeftArea As Double
        Dim Temp_TopRightArea As Double
        Dim Temp_BotLeftArea As Double
        Dim Temp_BotRightArea As Double
        ' A write happens only when GetRebarBeam returns 0 for this section.
        If myInputModel.PropFrame.GetRebarBeam(MyName, Temp_MatProp, Temp_MatCover, Temp_CoverTop, Temp_CoverBot, Temp_TopLeftArea, Temp_TopRightArea, Temp_BotLeftArea, Temp_BotRightArea) = 0 Then
            myOutputModel.PropFrame.SetRebarBeam(MyName, Temp_MatProp, Temp_MatCover, Temp_CoverTop, Temp_CoverBot, Temp_TopLeftArea, Temp_TopRightArea, Temp_BotLeftArea, Temp_BotRightArea)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' The column rebar read is copied as a whole when it succeeds.
    ''' </summary>
    Private Function TransferFrameRebarColumnSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_MatProp As String
        Dim Temp_MatCover As String
        Dim Temp_Shape As Int32
        Dim Temp_CCoverD As Int32
        Dim Temp_Height As Double
        Dim Temp_DiaD As Int32
        Dim Temp_NoRebarsD As Int32
        Dim Temp_NoRebarsB As Int32
        Dim Temp_DiaC As String
        Dim Temp_NoRebarsC As String
        Dim Temp_CConfine As Double
        Dim Temp_ReinfShape As Int32
        Dim Temp_BridgeCol As Int32
        Dim Temp_CoverIsToCenter As Boolean
        ' A nonzero return writes nothing, so a section whose beam read succeeded but whose column
        ' read failed keeps only its beam data.
        If myInputModel.PropFrame.GetRebarColumn(MyName, Temp_MatProp, Temp_MatCover, Temp_Shape, Temp_CCoverD, Temp_Height, Temp_DiaD, Temp_NoRebarsD, Temp_NoRebarsB, Temp_DiaC, Temp_NoRebarsC, Temp_CConfine, Temp_ReinfShape, Temp_BridgeCol, Temp_CoverIsToCenter) = 0 Then
            myOutputModel.PropFrame.SetRebarColumn(MyName, Temp_MatProp, Temp_MatCover, Temp_Shape, Temp_CCoverD, Temp_Height, Temp_DiaD, Temp_NoRebarsD, Temp_NoRebarsB, Temp_DiaC, Temp_NoRebarsC, Temp_CConfine, Temp_ReinfShape, Temp_BridgeCol, Temp_CoverIsToCenter)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferFrameIAngleRebarSection(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_MatProp As String
        Dim Temp_MatCover As String
        Dim Temp_CoverTop As Double
        Dim Temp_CoverBot As Double
        Dim Temp_TopLeftArea As Double
        Dim Temp_TopRightArea As Double
        Dim Temp_BotLeftArea As Double
        Dim Temp_BotRightArea As Double
        If myInputModel.PropFrame.GetRebarBeam(MyName, Temp_MatProp, Temp_MatCover, Temp_CoverTop, Temp_CoverBot, Temp_TopLeftArea, Temp_TopRightArea, Temp_BotLeftArea, Temp_BotRightArea) = 0 Then
            myOutputModel.PropFrame.SetRebarBeam(MyName, Temp_MatProp, Temp_MatCover, Temp_CoverTop, Temp_CoverBot, Temp_TopLeftArea, Temp_TopRightArea, Temp_BotLeftArea, Temp_BotRightArea)
            retVal = True
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Link properties are dispatched by eLinkPropType. Types not listed are not transferred.
    ''' </summary>
    Private Sub TransferLinkSupportProperties()
        ' Starts at zero with an empty array, so the loop does nothing unless GetNameList fills
        ' them.
        Dim mySAPLinkSupportNames As Int32 = 0
        Dim mySAPLinkSupportNameArr() As String = {}
        Dim linkType As CSiAPIv1.eLinkPropType
        myInputModel.PropLink.GetNameList(mySAPLinkSupportNames, mySAPLinkSupportNameArr)

        For i As Int32 = 0 To mySAPLinkSupportNames - 1
            ' The type picks one transfer. Each transfer keeps the input name, so links added in
            ' TransferObjects can name the property.
            myInputModel.PropLink.GetTypeOAPI(mySAPLinkSupportNameArr(i), linkType)
            Select Case linkType
                Case CSiAPIv1.eLinkPropType.Damper
                    Dim retVal As Boolean
                    retVal = TransferLinkDamperProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Gap
                    Dim retVal As Boolean
                    retVal = TransferLinkGapProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Hook
                    Dim retVal As Boolean
                    retVal = TransferLinkHookProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Isolator1
                    Dim retVal As Boolean
                    retVal = TransferLinkRubberIsolatorProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Isolator2
                    Dim retVal As Boolean
                    retVal = TransferLinkFrictionIsolatorProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Isolator3
                    Dim retVal As Boolean
                    retVal = TransferLinkTCFrictionIsolatorProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Linear
                    Dim retVal As Boolean
                    retVal = TransferLinkLinearProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.MultilinearElastic
                    Dim retVal As Boolean
                    retVal = TransferLinkMultilinearElasticProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.MultilinearPlastic
                    Dim retVal As Boolean
                    retVal = TransferLinkMultilinearPlasticProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.PlasticWen
                    Dim retVal As Boolean
                    retVal = TransferLinkPlasticWenProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.Isolator4
                    Dim retVal As Boolean
                    retVal = TransferLinkTriplePendulumIsolatorProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.DamperBilinear
                    Dim retVal As Boolean
                    retVal = TransferLinkDamperBilinearProperties(mySAPLinkSupportNameArr(i))
                Case CSiAPIv1.eLinkPropType.DamperFrictionSpring
                    Dim retVal As Boolean
                    retVal = TransferLinkDamperFrictionSpringProperties(mySAPLinkSupportNameArr(i))
            End Select
        Next i
    End Sub
    Private Function TransferLinkDamperProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        ' The per-direction arrays have six entries each, indexes 0 to 5.
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double ' Linear
        Dim Temp_ce(5) As Double ' Linear
        Dim Temp_ck(5) As Double ' Nonlinear
        Dim Temp_cke(5) As Double ' Nonlinear
        Dim Temp_cxe(5) As Double ' Nonlinear
        Dim Temp_LinearEffDampOption As Double
        Dim Temp_MinDeltaForNonlinearDamping As Double
        Dim Temp_MakeThisLinkNonlinear As String
        Dim Temp_GUID As String
        ' The getter fills the six-entry arrays in place, and they go unchanged to the setter with
        ' the scalar options.
        If myInputModel.PropLink.GetDamper(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_cxe, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetDamper(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_cxe, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkGapProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_K(5) As Double
        Dim Temp_Dis(5) As Double
        Dim Temp_dj2 As Double
        Dim Temp_dj3 As Double
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Gap data is copied as read, including the per-direction arrays and both scalar values
        ' that follow them.
        If myInputModel.PropLink.GetGap(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Dis, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetGap(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Dis, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkHookProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_K(5) As Double
        Dim Temp_Dis(5) As Double
        Dim Temp_dj2 As Double
        Dim Temp_dj3 As Double
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Hooks use the same argument layout as gaps and are copied the same way.
        If myInputModel.PropLink.GetHook(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Dis, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetHook(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Dis, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_K(5) As Double
        Dim Temp_MuSlow(5) As Double
        Dim Temp_MuFast(5) As Double
        Dim Temp_Rate(5) As Double
        Dim Temp_Radius(5) As Double
        Dim Temp_Damping As Double
        Dim Temp_dj2 As Double
        Dim Temp_dj3 As Double
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Every array and scalar read is written back in the same order.
        If myInputModel.PropLink.GetFrictionIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_MuSlow, Temp_MuFast, Temp_Rate, Temp_Radius, Temp_Damping, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetFrictionIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_MuSlow, Temp_MuFast, Temp_Rate, Temp_Radius, Temp_Damping, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkRubberIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_K(5) As Double
        Dim Temp_Yield(5) As Double
        Dim Temp_Ratio(5) As Double
        Dim Temp_dj2 As Double
        Dim Temp_dj3 As Double
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Copied as read. A nonzero return writes nothing.
        If myInputModel.PropLink.GetRubberIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Yield, Temp_Ratio, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetRubberIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_Yield, Temp_Ratio, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkTCFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_K(5) As Double
        Dim Temp_MuSlow(5) As Double
        Dim Temp_MuFast(5) As Double
        Dim Temp_Rate(5) As Double
        Dim Temp_Radius(5) As Double
        Dim Temp_MuSlowT(5) As Double
        Dim Temp_MuFastT(5) As Double
        Dim Temp_RateT(5) As Double
        Dim Temp_Kt As Double
        Dim Temp_Dis As Double
        Dim Temp_Rigid As Double
        Dim Temp_Bumper As Double
        Dim Temp_dj2 As Double
        Dim Temp_dj3 As Double
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Copied as read. Each per-direction array is preallocated with six entries before the
        ' getter fills it.
        If myInputModel.PropLink.GetTCFrictionIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_MuSlow, Temp_MuFast, Temp_Rate, Temp_Radius, Temp_MuSlowT, Temp_MuFastT, Temp_RateT, Temp_Kt, Temp_Dis, Temp_Rigid, Temp_Bumper, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetTCFrictionIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_K, Temp_MuSlow, Temp_MuFast, Temp_Rate, Temp_Radius, Temp_MuSlowT, Temp_MuFastT, Temp_RateT, Temp_Kt, Temp_Dis, Temp_Rigid, Temp_Bumper, Temp_dj2, Temp_dj3, Temp_Notes, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkLinearProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_ke() As Double
        Dim Temp_ce() As Double
        Dim Temp_te As Double
        Dim Temp_ie As Double
        Dim Temp_MakeNonlinear As Boolean
        Dim Temp_MakeTheLinkNonlinear As Boolean
        Dim Temp_SubLinkName As String
        Dim Temp_GUID As String
        ' ke and ce are sized by the getter.
        If myInputModel.PropLink.GetLinear(MyName, Temp_Dof, Temp_Fixed, Temp_ke, Temp_ce, Temp_te, Temp_ie, Temp_MakeNonlinear, Temp_MakeTheLinkNonlinear, Temp_SubLinkName, Temp_GUID) = 0 Then
            ' Written back as read when GetLinear returns 0.
            myOutputModel.PropLink.SetLinear(MyName, Temp_Dof, Temp_Fixed, Temp_ke, Temp_ce, Temp_te, Temp_ie, Temp_MakeNonlinear, Temp_MakeTheLinkNonlinear, Temp_SubLinkName, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkMultilinearElasticProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_bOutPut(5) As Boolean
        Dim Temp_U1() As Double
        Dim Temp_M1() As Double
        Dim Temp_TV As Double
        Dim Temp_M4 As Double
        Dim Temp_SubLinkName As String
        Dim Temp_GUID As String
        ' Temp_U1 and Temp_M1 are left for the getter to size, while the three Boolean arrays are
        ' preallocated with six entries.
        If myInputModel.PropLink.GetMultiLinearElastic(MyName, Temp_Dof, Temp_Fixed, Temp_bOutPut, Temp_U1, Temp_M1, Temp_TV, Temp_M4, Temp_SubLinkName, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetMultiLinearElastic(MyName, Temp_Dof, Temp_Fixed, Temp_bOutPut, Temp_U1, Temp_M1, Temp_TV, Temp_M4, Temp_SubLinkName, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkMultilinearPlasticProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_bOutPut(5) As Boolean
        Dim Temp_U1() As Double
        Dim Temp_M1() As Double
        Dim Temp_TV As Double
        Dim Temp_M4 As Double
        Dim Temp_SubLinkName As String
        Dim Temp_GUID As String
        ' The same argument layout as the elastic version, copied the same way.
        If myInputModel.PropLink.GetMultiLinearPlastic(MyName, Temp_Dof, Temp_Fixed, Temp_bOutPut, Temp_U1, Temp_M1, Temp_TV, Temp_M4, Temp_SubLinkName, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetMultiLinearPlastic(MyName, Temp_Dof, Temp_Fixed, Temp_bOutPut, Temp_U1, Temp_M1, Temp_TV, Temp_M4, Temp_SubLinkName, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkPlasticWenProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_FY(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_a(5) As Double
        Dim Temp_n(5) As Double
        Dim Temp_FinalBeta(5) As Double
        Dim Temp_MinDeltaForNonlinearDamping As Double
        Dim Temp_LinearEffDampOption As Double
        Dim Temp_SubLinkName As String
        Dim Temp_GUID As String
        ' Copied as read. Each six-entry array holds one value per direction.
        If myInputModel.PropLink.GetPlasticWen(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_FY, Temp_ce, Temp_a, Temp_n, Temp_FinalBeta, Temp_MinDeltaForNonlinearDamping, Temp_LinearEffDampOption, Temp_SubLinkName, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetPlasticWen(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_FY, Temp_ce, Temp_a, Temp_n, Temp_FinalBeta, Temp_MinDeltaForNonlinearDamping, Temp_LinearEffDampOption, Temp_SubLinkName, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkTriplePendulumIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_KeZ As Double
        Dim Temp_CeZ As Double
        Dim Temp_Mu1(3) As Double
        Dim Temp_D1(3) As Double
        Dim Temp_Db1(3) As Double
        Dim Temp_Defer1(3) As Double
        Dim Temp_H1(3) As Double
        Dim Temp_R1(3) As Double
        Dim Temp_EffDamp As Double
        Dim Temp_DispCap As Double
        Dim Temp_KVert1 As Double
        Dim Temp_CVert1 As Double
        Dim Temp_SubLinkName As String
        Dim Temp_GUID As String
        If myInputModel.PropLink.GetTriplePendulumIsolator(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_KeZ, Temp_CeZ, Temp_Mu1, Temp_D1, Temp_Db1, Temp_Defer1, Temp_H1, Temp_R1, Temp_EffDamp, Temp_DispCap, Temp_KVert1, Temp_CVert1, Temp_SubLinkName, Temp_GUID) = 0 Then
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkHighDampingIsolatorProperties(ByVal MyName As String) As Boolean
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double
        Dim Temp_ce(5) As Double
        Dim Temp_Mu1(3) As Double
        Dim Temp_D1(3) As Double
        Dim Temp_Db1(3) As Double
        Dim Temp_Defer1(3) As Double
        Dim Temp_H1(3) As Double
        Dim Temp_R1(3) As Double
        Dim retVal As Boolean = False
        Return retVal
    End Function
    Private Function TransferLinkDamperBilinearProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double ' Linear
        Dim Temp_ce(5) As Double ' Linear
        Dim Temp_ck(5) As Double ' Nonlinear
        Dim Temp_cke(5) As Double ' Nonlinear
        Dim Temp_cf(5) As Double ' Nonlinear
        Dim Temp_ex(5) As Double ' Nonlinear
        Dim Temp_LinearEffDampOption As Double
        Dim Temp_MinDeltaForNonlinearDamping As Double
        Dim Temp_MakeThisLinkNonlinear As String
        Dim Temp_GUID As String
        ' The same pattern as the plain damper, with the extra per-direction arrays passed
        ' through.
        If myInputModel.PropLink.GetDamperBilinear(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_cf, Temp_ex, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetDamperBilinear(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_cf, Temp_ex, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkDamperFrictionSpringProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_Dof(5) As Boolean
        Dim Temp_Fixed(5) As Boolean
        Dim Temp_Nonlinear(5) As Boolean
        Dim Temp_ke(5) As Double ' Linear
        Dim Temp_ce(5) As Double ' Linear
        Dim Temp_ck(5) As Double ' Nonlinear
        Dim Temp_cke(5) As Double ' Nonlinear
        Dim Temp_Mu(5) As Double ' Nonlinear
        Dim Temp_cx(5) As Double ' Nonlinear
        Dim Temp_y(5) As Double ' Nonlinear
        Dim Temp_StickOption(5) As Integer ' Nonlinear
        Dim Temp_LinearEffDampOption As Double
        Dim Temp_MinDeltaForNonlinearDamping As Double
        Dim Temp_MakeThisLinkNonlinear As String
        Dim Temp_GUID As String
        ' Copied as read, including the integer Temp_StickOption array.
        If myInputModel.PropLink.GetDamperFrictionSpring(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_Mu, Temp_cx, Temp_y, Temp_StickOption, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID) = 0 Then
            myOutputModel.PropLink.SetDamperFrictionSpring(MyName, Temp_Dof, Temp_Fixed, Temp_Nonlinear, Temp_ke, Temp_ce, Temp_ck, Temp_cke, Temp_Mu, Temp_cx, Temp_y, Temp_StickOption, Temp_LinearEffDampOption, Temp_MinDeltaForNonlinearDamping, Temp_MakeThisLinkNonlinear, Temp_GUID)
            retVal = True
        End If
        Return retVal
    End Function


    ''' <summary>
    ''' Only property types 1 to 3 are dispatched, and each transfer decides its own output names.
    ''' </summary>
    Private Sub TransferAreaProperties()
        Dim mySAPAreaSections As Int32 = 0
        Dim mySAPAreaSectionNames() As String = {}
        Dim j As Int32
        Dim mType As Int32
        myInputModel.PropArea.GetNameList(mySAPAreaSections, mySAPAreaSectionNames)
        For j = 0 To mySAPAreaSections - 1
            ' mType is declared Int32 here rather than as an enum, so the cases below compare raw
            ' integers.
            myInputModel.PropArea.GetTypeOAPI(mySAPAreaSectionNames(j), mType)
            ' Area property types 1, 2 and 3 go to shell, plane and asolid. Any other type value
            ' is skipped.
            Select Case mType
                Case 1
                    Dim retVal As Boolean
                    retVal = TransferAreaShellProperties(mySAPAreaSectionNames(j))
                Case 2
                    Dim retVal As Boolean
                    retVal = TransferAreaPlaneProperties(mySAPAreaSectionNames(j))
                Case 3
                    Dim retVal As Boolean
                    retVal = TransferAreaAsolidProperties(mySAPAreaSectionNames(j))
            End Select
        Next j

    End Sub
    ''' <summary>
    ''' Each input shell property becomes two output properties, the name plus "_Slab" and the name
    ''' plus "_Wall". For example, "S1" gives "S1_Slab" and "S1_Wall".
    ''' TransferAreaSectionPropertyAssignments builds the same suffixes, so the two places must
    ''' change together.
    ''' </summary>
    Private Function TransferAreaShellProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim retError As Int32
        Dim Temp_ShellType As Int32
        Dim Temp_IncludeDrilling As Boolean
        Dim Temp_MatProp As String
        Dim Temp_MatAng As Double
        Dim Temp_Thickness As Double
        Dim Temp_BendThick As Double
        Dim Temp_Color As Int32
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        Dim matType As CSiAPIv1.eShellType
        ' The return code is tested only after the shell type has been mapped, so the mapping runs
        ' even when the read fails. Nothing is written in that case.
        retError = myInputModel.PropArea.GetShell_1(MyName, Temp_ShellType, Temp_IncludeDrilling, Temp_MatProp, Temp_MatAng, Temp_Thickness, Temp_BendThick, Temp_Color, Temp_Notes, Temp_GUID)
        ' Shell types 1 to 6 map onto eShellType. Any other value leaves matType at its default.
        Select Case Temp_ShellType
            ' For example, shell type 2 becomes ShellThick on both the slab twin and the wall
            ' twin.
            Case 1
                matType = CSiAPIv1.eShellType.ShellThin
            Case 2
                matType = CSiAPIv1.eShellType.ShellThick
            Case 3
                matType = CSiAPIv1.eShellType.PlateThin
            Case 4
                matType = CSiAPIv1.eShellType.PlateThick
            Case 5
                matType = CSiAPIv1.eShellType.Membrane
            Case 6
                matType = CSiAPIv1.eShellType.Layered
        End Select
        If retError = 0 Then
            Dim Temp_AreaSlab As String
            Dim Temp_AreaWall As String
            'Add area section property from input model to output model
            Temp_AreaSlab = MyName + "_Slab"
            Temp_AreaWall = MyName + "_Wall"
            ' Only Temp_Thickness is passed on, so the bending thickness read above is not carried
            ' over. The color is passed as -1.
            retError = myOutputModel.PropArea.SetSlab(Temp_AreaSlab, CSiAPIv1.eSlabType.Slab, matType, Temp_MatProp, Temp_Thickness, -1, "", "")
            retError = myOutputModel.PropArea.SetWall(Temp_AreaWall, CSiAPIv1.eWallPropType.Specified, matType, Temp_MatProp, Temp_Thickness, -1, "", "")
            'Special case of layered shells: copy the layer specifications
            If Temp_ShellType = 6 Then
                Dim Temp_nLayers As Int32
                Dim Temp_LayerName() As String
                Dim Temp_Dist() As Double
                Dim Temp_LayerThickness() As Double
                Dim Temp_LayerType() As Int32
                Dim Temp_NumIntegrationPts() As Int32
                Dim Temp_LayerMatProp() As String
                Dim Temp_LayerMatAng() As Double
                Dim Temp_S11Type() As Int32
                Dim Temp_S22Type() As Int32
                Dim Temp_S12Type() As Int32
                ' The getter sizes the layer arrays, and the same arrays go to both twins, so the
                ' slab and the wall end with identical layers.
                retError = myInputModel.PropArea.GetShellLayer_1(MyName, Temp_nLayers, Temp_LayerName, Temp_Dist, Temp_LayerThickness, Temp_LayerType, Temp_NumIntegrationPts, Temp_LayerMatProp, Temp_LayerMatAng, Temp_S11Type, Temp_S22Type, Temp_S12Type)
                retError = myOutputModel.PropArea.SetShellLayer_1(Temp_AreaSlab, Temp_nLayers, Temp_LayerName, Temp_Dist, Temp_LayerThickness, Temp_LayerType, Temp_NumIntegrationPts, Temp_LayerMatProp, Temp_LayerMatAng, Temp_S11Type, Temp_S22Type, Temp_S12Type)
                retError = myOutputModel.PropArea.SetShellLayer_1(Temp_AreaWall, Temp_nLayers, Temp_LayerName, Temp_Dist, Temp_LayerThickness, Temp_LayerType, Temp_NumIntegrationPts, Temp_LayerMatProp, Temp_LayerMatAng, Temp_S11Type, Temp_S22Type, Temp_S12Type)
            End If
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaPlaneProperties(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_PlaneRefType As Int32
        Dim Temp_MatProp As String
        Dim Temp_MatAng As Double
        Dim Temp_Thickness As Double
        Dim Temp_Incompatible As Boolean
        Dim Temp_Color As Int32
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        ' Only the material and the thickness are carried forward. The other values read here are
        ' not passed on.
        retError = myInputModel.PropArea.GetPlane(MyName, Temp_PlaneRefType, Temp_MatProp, Temp_MatAng, Temp_Thickness, Temp_Incompatible, Temp_Color, Temp_Notes, Temp_GUID)
        If retError = 0 Then
            ' Plane properties become membrane slab and wall definitions under the input name plus
            ' "_Slab" and "_Wall", the names that TransferAreaSectionPropertyAssignments assigns.
            retError = myOutputModel.PropArea.SetSlab(MyName + "_Slab", CSiAPIv1.eSlabType.Slab, CSiAPIv1.eShellType.Membrane, Temp_MatProp, Temp_Thickness, -1, "", "")
            retError = myOutputModel.PropArea.SetWall(MyName + "_Wall", CSiAPIv1.eWallPropType.Specified, CSiAPIv1.eShellType.Membrane, Temp_MatProp, Temp_Thickness, -1, "", "")
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaAsolidProperties(ByVal MyName As String) As Boolean
        Dim retError As Int32
        Dim retVal As Boolean = False
        Dim Temp_MatProp As String
        Dim Temp_MatAng As Double
        Dim Temp_Arc As Double
        Dim Temp_Incompatible As Boolean
        Dim Temp_CSys As String
        Dim Temp_Color As Int32
        Dim Temp_Notes As String
        Dim Temp_GUID As String
        retError = myInputModel.PropArea.GetAsolid(MyName, Temp_MatProp, Temp_MatAng, Temp_Arc, Temp_Incompatible, Temp_CSys, Temp_Color, Temp_Notes, Temp_GUID)
        If retError = 0 Then
            retVal = True
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' A pattern is added only when its load type can be read. If the self-weight multiplier read
    ''' fails, 0.0 is used instead.
    ''' </summary>
    Private Sub TransferLoadPatterns()
        ' Filled by GetNameList. With zero patterns the loop does nothing.
        Dim Temp_NumOutput As Integer
        Dim Temp_MyName() As String
        myInputModel.LoadPatterns.GetNameList(Temp_NumOutput, Temp_MyName)

        Dim Temp_Type As CSiAPIv1.eLoadPatternType
        ' Declared outside the loop. It is passed on only when its read for the current pattern
        ' returns 0.
        Dim Temp_SelfWeightMultiplier As Double
        For i As Int32 = 0 To Temp_NumOutput - 1
            Dim error1 As Int32
            ' Both reads run before either result is tested.
            error1 = myInputModel.LoadPatterns.GetLoadType(Temp_MyName(i), Temp_Type)
            Dim error2 As Int32
            error2 = myInputModel.LoadPatterns.GetSelfWTMultiplier(Temp_MyName(i), Temp_SelfWeightMultiplier)
            If error1 = 0 Then
                If error2 = 0 Then
                    ' For example, a pattern whose multiplier reads as 1 is added with 1.0. If
                    ' only the multiplier read fails, it is added with 0.0 instead.
                    myOutputModel.LoadPatterns.Add(Temp_MyName(i), Temp_Type, Temp_SelfWeightMultiplier, True)
                Else
                    myOutputModel.LoadPatterns.Add(Temp_MyName(i), Temp_Type, 0.0, True)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Points must be transferred first, because frames, links and areas are added by point name.
    ''' The same count and array are reused for each list.
    ''' </summary>
    Private Sub TransferObjects()
        ' One count and one array are reused for all four lists, and each GetNameList call
        ' replaces them.
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' Points come first so that frames, links and areas can name them.
        myInputModel.PointObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            TransferPoint(mySAPObjectNameArr(i))
        Next i
        ' The frame list replaces the point list in the same variables.
        myInputModel.FrameObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            TransferLine(mySAPObjectNameArr(i))
        Next i
        ' Links come after frames and name the same points.
        myInputModel.LinkObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            TransferLink(mySAPObjectNameArr(i))
        Next i
        ' Areas are added last, each on the Default section.
        myInputModel.AreaObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            TransferArea(mySAPObjectNameArr(i))
        Next i
    End Sub

    ''' <summary>
    ''' The point is added with its input name as the requested user name, so later objects can
    ''' refer to it by that name.
    ''' </summary>
    Private Function TransferPoint(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim retError As Int32
        Dim newPointname As String
        Dim Temp_X As Double
        Dim Temp_Y As Double
        Dim Temp_Z As Double
        retVal = False
        ' A failed read skips the point entirely and returns False.
        retError = myInputModel.PointObj.GetCoordCartesian(MyName, Temp_X, Temp_Y, Temp_Z)
        If retError = 0 Then
            'Set point coordinates and add point to output model
            retError = myOutputModel.PointObj.AddCartesian(Temp_X, Temp_Y, Temp_Z, newPointname, MyName)
            retVal = True
        End If
        ' retError holds the add's code when the read succeeded, or the read's code otherwise, so
        ' the name check runs only after a successful add.
        If retError = 0 Then ' just point added
            ' This shows one modal message box for each point where globalUtil.StrCompX reports a
            ' name mismatch, and the run waits until each box is dismissed.
            If (globalUtil.StrCompX(newPointname, MyName) = False) Then
                MsgBox("A point name was changed!")
            End If
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Adds one frame between its two input end points and asks for the frame's input name.
    ''' </summary>
    Private Function TransferLine(ByVal MyName As String) As Boolean
        Dim SectName As String
        Dim SAuto As String
        Dim SAColor As Int32 = -1
        Dim retVal As Boolean = False
        Dim pointOne As String
        Dim pointTwo As String
        Dim pointErr As Int32

        ' pointOne and pointTwo are input point names. They resolve in the output only because
        ' TransferPoint asked for the same names.
        pointErr = myInputModel.FrameObj.GetPoints(MyName, pointOne, pointTwo)
        Dim retError As Int32

        ' SAColor holds the return code of GetSection. Only a 0 result passes SectName on;
        ' otherwise an empty section name is sent.
        SAColor = myInputModel.FrameObj.GetSection(MyName, SectName, SAuto)

        ' The frame is added only when both end points were read.
        If pointErr = 0 Then
            Dim newMemberName As String
            'Set member properties
            If SAColor = 0 Then
                ' MyName is the requested user name, and the name actually given comes back in
                ' newMemberName.
                retError = myOutputModel.FrameObj.AddByPoint(pointOne, pointTwo, newMemberName, SectName, MyName)
            Else
                retError = myOutputModel.FrameObj.AddByPoint(pointOne, pointTwo, newMemberName, "", MyName)
            End If
            If (globalUtil.StrCompX(newMemberName, MyName) = False) Then
                ' For example, a frame "12" that comes back as "13" appends "Frame 12 has been
                ' renamed to 13 " and a line break.
                errorString += "Frame " + MyName + " has been renamed to " + newMemberName + " " + Environment.NewLine
            End If
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferLink(ByVal MyName As String) As Boolean
        Dim SectName As String
        Dim SAColor As Int32 = -1
        Dim retVal As Boolean = False
        Dim pointOne As String
        Dim pointTwo As String
        Dim pointErr As Int32

        ' The end points are read first. The property read that follows runs whatever the point
        ' read returned.
        pointErr = myInputModel.LinkObj.GetPoints(MyName, pointOne, pointTwo)
        SAColor = myInputModel.LinkObj.GetProperty(MyName, SectName)
        Dim retError As Int32
        If pointErr = 0 Then
            Dim newLinkName As String
            ' The two end-point names are compared through globalUtil.StrCompX, and the result
            ' goes into AddByPoint's single-joint argument.
            Dim isSingleJoint As Boolean = globalUtil.StrCompX(pointOne, pointTwo)
            'Set member properties
            If SAColor = 0 Then
                retError = myOutputModel.LinkObj.AddByPoint(pointOne, pointTwo, newLinkName, isSingleJoint, SectName, MyName)
            Else
                retError = myOutputModel.LinkObj.AddByPoint(pointOne, pointTwo, newLinkName, isSingleJoint, SectName, MyName)
            End If
            If (globalUtil.StrCompX(newLinkName, MyName) = False) Then
                ' Renames are appended in the same form as for frames, with "Link" in front.
                errorString += "Link " + MyName + " has been renamed to " + newLinkName + " " + Environment.NewLine
            End If
            retVal = True
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Every area is created on the "Default" section. The real section is assigned later in
    ''' TransferAreaSectionPropertyAssignments, once its design orientation can be read.
    ''' </summary>
    Private Function TransferArea(ByVal MyName As String) As Boolean
        Dim gName As String
        Dim thisSection As String
        Dim retVal As Boolean
        Dim retError As Int32
        Dim numPoints As Integer
        Dim allPoints() As String
        retVal = False
        ' allPoints holds numPoints point names in input order, and the output area is built
        ' through those same names.
        retError = myInputModel.AreaObj.GetPoints(MyName, numPoints, allPoints)
        thisSection = "Default"
        If retError = 0 Then

            'Add area object and assign section property to area object in output model
            retError = myOutputModel.AreaObj.AddByPoint(numPoints, allPoints, gName, thisSection, MyName)
            retVal = True

        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Each group runs after all objects exist, so every name it passes refers to an object created
    ''' by TransferObjects.
    ''' </summary>
    Private Sub TransferAssignments()
        ' Each group reads its own name list from the input again.
        TransferPointAssignments()
        ' Point loads name the patterns added in TransferLoadPatterns.
        TransferPointLoadAssignments()
        ' Frame assignments run before frame loads, as for points.
        TransferLineAssignments()
        TransferLineLoadAssignments()
        TransferLinkAssignments()
        TransferLinkLoadAssignments()
        ' Area sections are assigned here, ahead of the area loads.
        TransferAreaAssignments()
        TransferAreaLoadAssignments()
    End Sub


    Private Sub TransferPointAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' Read again here. The list matches the one used in TransferObjects because nothing in the
        ' class writes to the input model.
        myInputModel.PointObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            'Add point object mass assignment from input model to output model
            TransferPointMassAssignments(mySAPObjectNameArr(i))

            'Add point object PanelZone assignment from input model to output model
            TransferPointPanelZoneAssignments(mySAPObjectNameArr(i))

            'Add point object restraint assignment from input model to output model
            TransferPointRestraintAssignments(mySAPObjectNameArr(i))

            'Add point object selected assignment from input model to output model
            TransferPointSelectedAssignments(mySAPObjectNameArr(i))

            'Add point object special point assignment from input model to output model
            TransferPointSpecialAssignments(mySAPObjectNameArr(i))

            'Add point object spring assignment from input model to output model
            TransferPointSpringCoupledAssignments(mySAPObjectNameArr(i))
        Next i

    End Sub
    Private Function TransferPointMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Mass() As Double
        ' The getter sizes Mass, and eItemType.Objects limits the write to the named point.
        If myInputModel.PointObj.GetMass(MyName, Mass) = 0 Then
            myOutputModel.PointObj.SetMass(MyName, Mass, CSiAPIv1.eItemType.Objects, True, False)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferPointPanelZoneAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_PropType As Int32
        Dim Temp_Thickness As Double
        Dim Temp_K1 As Double
        Dim Temp_K2 As Double
        Dim Temp_LinkProp As String = ""
        Dim Temp_Connectivity As Int32
        Dim Temp_LocalAxisFrom As Int32
        Dim Temp_LocalAxisAngle As Double
        ' Temp_LinkProp starts as an empty string and is passed back as the getter leaves it.
        If myInputModel.PointObj.GetPanelZone(MyName, Temp_PropType, Temp_Thickness, Temp_K1, Temp_K2, Temp_LinkProp, Temp_Connectivity, Temp_LocalAxisFrom, Temp_LocalAxisAngle) = 0 Then
            myOutputModel.PointObj.SetPanelZone(MyName, Temp_PropType, Temp_Thickness, Temp_K1, Temp_K2, Temp_LinkProp, Temp_Connectivity, Temp_LocalAxisFrom, Temp_LocalAxisAngle)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferPointRestraintAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Restraint() As Boolean
        ' The getter sizes Restraint, and it is written back unchanged.
        If myInputModel.PointObj.GetRestraint(MyName, Restraint) = 0 Then
            myOutputModel.PointObj.SetRestraint(MyName, Restraint)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferPointSelectedAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim isSelected As Boolean
        ' The selection state is copied too.
        If myInputModel.PointObj.GetSelected(MyName, isSelected) = 0 Then
            myOutputModel.PointObj.SetSelected(MyName, isSelected)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferPointSpecialAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim isSpecial As Boolean
        ' Copied as read.
        If myInputModel.PointObj.GetSpecialPoint(MyName, isSpecial) = 0 Then
            myOutputModel.PointObj.SetSpecialPoint(MyName, isSpecial)
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferPointSpringCoupledAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim bCoupled As Boolean
        Dim kPoint() As Double
        ' Coupled springs are copied through the coupled getter and setter. Uncoupled ones are
        ' copied through GetSpring and SetSpring.
        If myInputModel.PointObj.IsSpringCoupled(MyName, bCoupled) = 0 Then
            If bCoupled = True Then
                If myInputModel.PointObj.GetSpringCoupled(MyName, kPoint) = 0 Then
                    myOutputModel.PointObj.SetSpringCoupled(MyName, kPoint, CSiAPIv1.eItemType.Objects, True, False)
                End If
            Else
                If myInputModel.PointObj.GetSpring(MyName, kPoint) = 0 Then
                    myOutputModel.PointObj.SetSpring(MyName, kPoint, CSiAPIv1.eItemType.Objects, True, False)
                End If
            End If
            ' True means only that the coupling check succeeded. The spring read itself may still
            ' have failed.
            retVal = True
        End If
        Return retVal
    End Function

    Private Sub TransferPointLoadAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' Read again from the input, as in the other assignment loops.
        myInputModel.PointObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Displacement loads go first, then forces. Both are written with False, which the
            ' displacement step's comment says keeps earlier items.
            TransferPointLoadDisplAssignments(mySAPObjectNameArr(i))
            TransferPointLoadForceAssignments(mySAPObjectNameArr(i))
        Next i
    End Sub

    Private Function TransferPointLoadDisplAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim NumberItems As Int32
        Dim PointName() As String
        Dim LoadPat() As String
        Dim LCSys() As String
        Dim dtype() As Int32
        Dim UX() As Double
        Dim UY() As Double
        Dim UZ() As Double
        Dim RX() As Double
        Dim RY() As Double
        Dim RZ() As Double
        Dim retError1 As Int32

        ' The six parallel arrays are repacked into one six-entry vector per load item, in the
        ' order UX, UY, UZ, RX, RY, RZ.
        retError1 = myInputModel.PointObj.GetLoadDispl(MyName, NumberItems, PointName, LoadPat, dtype, LCSys, UX, UY, UZ, RX, RY, RZ, CSiAPIv1.eItemType.Objects)
        If retError1 = 0 Then
            ' For example, an item with UZ = -0.5 and every other component zero writes {0, 0,
            ' -0.5, 0, 0, 0} under its pattern.
            For i As Int32 = 0 To NumberItems - 1
                Dim tempValue(5) As Double
                tempValue(0) = UX(i)
                tempValue(1) = UY(i)
                tempValue(2) = UZ(i)
                tempValue(3) = RX(i)
                tempValue(4) = RY(i)
                tempValue(5) = RZ(i)
                ' False is passed so earlier items on this point are not replaced.
                myOutputModel.PointObj.SetLoadDispl(MyName, LoadPat(i), tempValue, False, LCSys(i), CSiAPIv1.eItemType.Objects)
            Next
            retVal = True
        End If
        Return retVal

    End Function

    Private Function TransferPointLoadForceAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim NumberItems As Int32
        Dim PointName() As String
        Dim LoadPat() As String
        Dim LCSys() As String
        Dim dtype() As Int32
        Dim UX() As Double
        Dim UY() As Double
        Dim UZ() As Double
        Dim RX() As Double
        Dim RY() As Double
        Dim RZ() As Double
        Dim retError1 As Int32

        ' Same repacking as the displacement loads, one six-entry vector per item.
        retError1 = myInputModel.PointObj.GetLoadForce(MyName, NumberItems, PointName, LoadPat, dtype, LCSys, UX, UY, UZ, RX, RY, RZ, CSiAPIv1.eItemType.Objects)
        If retError1 = 0 Then
            For i As Int32 = 0 To NumberItems - 1
                Dim tempValue(5) As Double
                tempValue(0) = UX(i)
                tempValue(1) = UY(i)
                tempValue(2) = UZ(i)
                tempValue(3) = RX(i)
                tempValue(4) = RY(i)
                tempValue(5) = RZ(i)
                ' LCSys(i) keeps each item in its own coordinate system.
                myOutputModel.PointObj.SetLoadForce(MyName, LoadPat(i), tempValue, False, LCSys(i), CSiAPIv1.eItemType.Objects)
            Next
            retVal = True
        End If
        Return retVal
    End Function

    Private Sub TransferLineAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' The same frame list as in TransferObjects.
        myInputModel.FrameObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Each helper reads one kind of assignment and writes it only on a 0 return. A failure
            ' in one does not stop the rest.
            TransferLineModifierAssignments(mySAPObjectNameArr(i))
            TransferLineReleasesAssignments(mySAPObjectNameArr(i))
            TransferLineEndLengthOffsetAssignments(mySAPObjectNameArr(i))
            TransferLineInsertionPointAssignments(mySAPObjectNameArr(i))
            TransferLineOutputStationsAssignments(mySAPObjectNameArr(i))
            TransferLineLocalAxesAssignments(mySAPObjectNameArr(i))
            TransferLineTCLimitsAssignments(mySAPObjectNameArr(i))
            ' The frame's springs become one line-spring property per frame.
            TransferLineSpringAssignments(mySAPObjectNameArr(i))
            TransferLineMassAssignments(mySAPObjectNameArr(i))
            TransferLineMaterialOverwriteAssignments(mySAPObjectNameArr(i))
        Next i

    End Sub
    Private Function TransferLineModifierAssignments(ByVal MyName As String) As Boolean
        ' Eight modifier entries, indexes 0 to 7.
        Dim Value(7) As Double
        Dim retVal As Boolean = False
        ' The getter fills the eight preallocated entries, and they are written back unchanged.
        If myInputModel.FrameObj.GetModifiers(MyName, Value) = 0 Then
            myOutputModel.FrameObj.SetModifiers(MyName, Value)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineReleasesAssignments(ByVal MyName As String) As Boolean
        ' Six release flags and values at each end, indexes 0 to 5.
        Dim Ii(5) As Boolean
        Dim Jj(5) As Boolean
        Dim StartValue(5) As Double
        Dim EndValue(5) As Double
        Dim retVal As Boolean = False
        ' The release flags and values for both ends are written in one call.
        If myInputModel.FrameObj.GetReleases(MyName, Ii, Jj, StartValue, EndValue) = 0 Then
            myOutputModel.FrameObj.SetReleases(MyName, Ii, Jj, StartValue, EndValue)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineEndLengthOffsetAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim AutoOffset As Boolean
        Dim Length1 As Double
        Dim Length2 As Double
        Dim RZ As Double
        ' Copied as read.
        If myInputModel.FrameObj.GetEndLengthOffset(MyName, AutoOffset, Length1, Length2, RZ) = 0 Then
            myOutputModel.FrameObj.SetEndLengthOffset(MyName, AutoOffset, Length1, Length2, RZ)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineInsertionPointAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim CardinalPoint As Int32
        Dim MirrorAboutLocal2 As Boolean
        Dim MirrorAboutLocal3 As Boolean
        Dim StiffnessOption As Boolean
        Dim CardinalOffset(2) As Double
        Dim StiffnessOffset(2) As Double
        retVal = False
        Dim Temp_Csys As String
        Dim retError As Int32
        ' The getter fills the three-entry offset arrays and Temp_Csys, and they are written back
        ' in the same order.
        retError = myInputModel.FrameObj.GetInsertionPoint_1(MyName, CardinalPoint, MirrorAboutLocal2, MirrorAboutLocal3, StiffnessOption, CardinalOffset, StiffnessOffset, Temp_Csys)
        If retError = 0 Then
            myOutputModel.FrameObj.SetInsertionPoint_1(MyName, CardinalPoint, MirrorAboutLocal2, MirrorAboutLocal3, StiffnessOption, CardinalOffset, StiffnessOffset, Temp_Csys)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineOutputStationsAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim MyType As Int32
        Dim MaxSegSize As Double
        Dim MinSections As Int32
        Dim NoOutputAtElementEnds As Boolean
        Dim NoOutputAtPointLoads As Boolean
        ' Copied as read.
        If myInputModel.FrameObj.GetOutputStations(MyName, MyType, MaxSegSize, MinSections, NoOutputAtElementEnds, NoOutputAtPointLoads) = 0 Then
            myOutputModel.FrameObj.SetOutputStations(MyName, MyType, MaxSegSize, MinSections, NoOutputAtElementEnds, NoOutputAtPointLoads)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Ang As Double
        Dim Advanced As Boolean
        ' Only the angle is written. The Advanced flag is read and not passed on.
        If myInputModel.FrameObj.GetLocalAxes(MyName, Ang, Advanced) = 0 Then
            myOutputModel.FrameObj.SetLocalAxes(MyName, Ang)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLineTCLimitsAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim MinEnabled As Boolean
        Dim MaxEnabled As Boolean
        Dim Min As Double
        Dim Max As Double
        ' Copied as read.
        If myInputModel.FrameObj.GetTCLimits(MyName, MinEnabled, Min, MaxEnabled, Max) = 0 Then
            myOutputModel.FrameObj.SetTCLimits(MyName, MinEnabled, Min, MaxEnabled, Max)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Folds every non-link spring on the frame into one line-spring property named "Line_Spring"
    ''' followed by the frame name, with no separator. For example, frame "F12" gives
    ''' "Line_SpringF12". X1 collects SimpleType 1 stiffness per local axis, X2 type 2 and X3 type
    ''' 3. A negative direction on a type 2 or 3 spring moves it into the other array.
    ''' </summary>
    Private Function TransferLineSpringAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim NumberItems As Int32
        Dim SpringType() As Int32
        Dim K() As Double
        Dim SimpleType() As Int32
        Dim LinkProp() As String
        Dim LocalOneType() As Int32
        Dim Dir() As Int32
        Dim Ang() As Double
        Dim Theta As Double
        Dim dx() As Double
        Dim dy() As Double
        Dim dz() As Double
        Dim CSysC() As String
        Dim VecAng() As Double
        Dim X1(2) As Double
        Dim X2(2) As Double
        Dim X3(2) As Double
        Dim Last1 As Double
        Dim Last2 As Double
        Dim Term2(2) As Double
        Dim Term3(2) As Double
        Dim Transform(8) As Double
        Dim Comp(8) As Double
        Dim Trans16(8) As Double
        retVal = False
        Dim Advanced As Boolean
        Dim name1 As String
        Dim Vmax As Double
        Dim set2, set3 As Int32
        ' The getter sizes every spring array to NumberItems entries. A nonzero return writes no
        ' property at all.
        If myInputModel.FrameObj.GetSpring(MyName, NumberItems, SpringType, K, SimpleType, LinkProp, LocalOneType, Dir, Ang, dx, dy, dz, CSysC, VecAng) = 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' Springs with SpringType 2 are skipped, so only the other spring types reach the
                ' summed property.
                If SpringType(i) <> 2 Then
                    Select Case SimpleType(i)
                        Case 1
                            Select Case LocalOneType(i)
                                Case 1
                                    ' SimpleType 1 ignores the sign of Dir, so -2 and 2 both add
                                    ' to local axis 2.
                                    Select Case Math.Abs(Dir(i))
                                        Case 1
                                            ' For example, two springs with K = 100 and Dir 1 and
                                            ' -1 leave X1(0) = 200.
                                            X1(0) += K(i)
                                        Case 2
                                            X1(1) += K(i)
                                        Case 3
                                            X1(2) += K(i)
                                    End Select
                                Case 2
                                    ' Converts degrees to radians with 3.1416 as pi. For example,
                                    ' 90 degrees gives 1.5708.
                                    Theta = Ang(i) / 180.0 * 3.1416
                                    ' For Theta near 30 degrees, Term3 is about {0, 0.75, 0.25}. A
                                    ' spring with K = 40 then adds about 30 to X1(1) and about 10
                                    ' to X1(2).
                                    Term3 = Plane23Transformation(Theta)
                                    ' The angle case only distributes stiffness over local axes 2
                                    ' and 3. Term3(0) is always zero, so axis 1 gets nothing from
                                    ' it.
                                    X1(1) += K(i) * Term3(1)
                                    X1(2) += K(i) * Term3(2)
                                Case 3
                                    ' "Local" vector components scale K directly. "GLOBAL" is
                                    ' rotated with the frame's own matrix. Any other name is
                                    ' treated as a named coordinate system and combined with the
                                    ' frame matrix first.
                                    If CSysC(i) = "Local" Then
                                        ' Local components are used with their sign, unlike the
                                        ' transformed branches below, which take absolute values.
                                        X1(0) += K(i) * dx(i)
                                        X1(1) += K(i) * dy(i)
                                        X1(2) += K(i) * dz(i)
                                    ElseIf CSysC(i) = "GLOBAL" Then
                                        ' The frame matrix is read again for each spring that
                                        ' needs it, into the same Transform array.
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        ' TransformationCalculation places dx, dy and dz on a
                                        ' diagonal and rotates it, so with an identity matrix the
                                        ' components pass straight through.
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        X1(0) += (Math.Abs(Term2(0))) * K(i)
                                        X1(1) += (Math.Abs(Term2(1))) * K(i)
                                        X1(2) += (Math.Abs(Term2(2))) * K(i)
                                    Else
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        ' The frame matrix and the coordinate-system matrix are
                                        ' combined into one 3x3 before the stiffness is rotated.
                                        ' The order follows CalculateTransformAL, which transposes
                                        ' its second argument.
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        X1(0) += (Math.Abs(Term2(0))) * K(i)
                                        X1(1) += (Math.Abs(Term2(1))) * K(i)
                                        X1(2) += (Math.Abs(Term2(2))) * K(i)
                                    End If
                            End Select
                        Case 2
                            Select Case LocalOneType(i)
                                Case 1
                                    ' Here Dir keeps its sign. Positive directions go to X2 and
                                    ' negative ones to X3, and the SimpleType 3 block below
                                    ' mirrors this.
                                    Select Case Dir(i)
                                        Case 1
                                            X2(0) += K(i)
                                        Case 2
                                            ' For example, Dir 2 with K = 50 adds 50 to X2(1),
                                            ' while Dir -2 would add it to X3(1).
                                            X2(1) += K(i)
                                        Case 3
                                            X2(2) += K(i)
                                        Case -1
                                            X3(0) += K(i)
                                        Case -2
                                            X3(1) += K(i)
                                        Case -3
                                            X3(2) += K(i)
                                    End Select
                                Case 2
                                    Theta = Ang(i) / 180.0 * 3.1416
                                    Term3 = Plane23Transformation(Theta)
                                    For j As Integer = 0 To 2
                                        ' Term3 entries are never negative. A positive share goes
                                        ' to X2, and a zero share adds nothing to X3.
                                        If Term3(j) > 0.0 Then
                                            ' For Theta = 0, Term3 is {0, 1, 0}. X2(1) gets K, and
                                            ' the zero shares on indexes 0 and 2 add 0 to X3.
                                            X2(j) += Math.Abs(Term3(j)) * K(i)
                                        Else
                                            X3(j) += Math.Abs(Term3(j)) * K(i)
                                        End If
                                    Next
                                Case 3
                                    If CSysC(i) = "Local" Then
                                        ' Local components go to X2 with their sign, and this
                                        ' branch does not split them by sign.
                                        X2(0) += K(i) * dx(i)
                                        X2(1) += K(i) * dy(i)
                                        X2(2) += K(i) * dz(i)
                                    ElseIf CSysC(i) = "GLOBAL" Then
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        For j As Integer = 0 To 2
                                            ' Transformed components are split by sign. A positive
                                            ' entry adds to X2, and a zero or negative entry adds
                                            ' its magnitude to X3.
                                            If Term2(j) > 0.0 Then
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next
                                    Else
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        For j As Integer = 0 To 2
                                            If Term2(j) > 0.0 Then
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next
                                    End If
                            End Select
                        Case 3
                            Select Case LocalOneType(i)
                                Case 1
                                    Select Case Dir(i)
                                        Case 1
                                            ' The mirror of the SimpleType 2 block: positive
                                            ' directions go to X3 and negative ones to X2.
                                            X3(0) += K(i)
                                        Case 2
                                            X3(1) += K(i)
                                        Case 3
                                            X3(2) += K(i)
                                        Case -1
                                            X2(0) += K(i)
                                        Case -2
                                            X2(1) += K(i)
                                        Case -3
                                            X2(2) += K(i)
                                    End Select
                                Case 2
                                    Theta = Ang(i) / 180.0 * 3.1416
                                    Term3 = Plane23Transformation(Theta)
                                    For j As Integer = 0 To 2
                                        ' The same split as for type 2, with the two arrays
                                        ' swapped.
                                        If Term3(j) > 0.0 Then
                                            X3(j) += Math.Abs(Term3(j)) * K(i)
                                        Else
                                            X2(j) += Math.Abs(Term3(j)) * K(i)
                                        End If
                                    Next
                                Case 3
                                    If CSysC(i) = "Local" Then
                                        ' Local components go to X3 with their sign.
                                        X3(0) += K(i) * dx(i)
                                        X3(1) += K(i) * dy(i)
                                        X3(2) += K(i) * dz(i)
                                    ElseIf CSysC(i) = "GLOBAL" Then
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        For j As Integer = 0 To 2
                                            ' Positive entries go to X3 and the others to X2, the
                                            ' reverse of type 2.
                                            If Term2(j) > 0.0 Then
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next
                                    Else
                                        myInputModel.FrameObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        For j As Integer = 0 To 2
                                            If Term2(j) > 0.0 Then
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next
                                    End If
                            End Select
                    End Select
                End If
            Next i

            ' Axis 1 keeps X1, and adds X2 only when X2 and X3 are equal. Unequal type 2 and type
            ' 3 values on axis 1 are dropped.
            If X1(0) <> 0 Then
                ' For example, X1(0) = 100 with X2(0) = X3(0) = 20 gives 120. With X2(0) = 20 and
                ' X3(0) = 10, X1(0) stays 100.
                If X2(0) = X3(0) Then
                    X1(0) += X2(0)
                End If
            End If

            ' Axis 2 rule: a nonzero X1 wins, with X2 added and set2 = 0 when X2 = X3. Otherwise
            ' the larger of X2 and X3 is used, with set2 = 1 for X2 and 2 for X3. For example,
            ' X1(1) = 0, X2(1) = 50 and X3(1) = 20 give Last1 = 50 and set2 = 1. With X1(1) = 0
            ' and X2(1) = X3(1), Last1 and set2 both stay 0.
            If X1(1) <> 0 Then
                Last1 = X1(1)
                If X2(1) = X3(1) Then
                    Last1 += X2(1)
                    set2 = 0
                End If
            ElseIf X2(1) > X3(1) Then
                Last1 = X2(1)
                set2 = 1
            ElseIf X2(1) < X3(1) Then
                Last1 = X3(1)
                set2 = 2
            End If

            ' Axis 3 follows the same rule as axis 2, with Last2 and set3.
            If X1(2) <> 0 Then
                Last2 = X1(2)
                If X2(2) = X3(2) Then
                    Last2 += X2(2)
                    set3 = 0
                End If
            ElseIf X2(2) > X3(2) Then
                Last2 = X2(2)
                set3 = 1
            ElseIf X2(2) < X3(2) Then
                Last2 = X3(2)
                set3 = 2
            End If
            ' Vmax stays 0.0 for every frame and is passed right after Last2.
            Vmax = 0.0
            ' The property is written whenever the input reported any springs, even if every item
            ' was skipped above. In that case all the stiffness values are zero.
            If NumberItems > 0 Then
                name1 = "Line_Spring" + MyName
                ' Axis 1 goes in as X1(0), axes 2 and 3 as Last1 and Last2, and set2 and set3
                ' carry the 0, 1 or 2 chosen above.
                myOutputModel.PropLineSpring.SetLineSpringProp(name1, X1(0), Last1, Last2, Vmax, set2, set3, 0, "", "")
                'now assign to the frame object
                myOutputModel.FrameObj.SetSpringAssignment(MyName, name1)
            End If
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Returns {0, cos²θ, sin²θ}, built as Rᵀ·diag(1,0)·R for the 2-D rotation R(θ). For θ = 30°
    ''' that gives {0, 0.75, 0.25}. Index 0 is always zero, and the other two are never negative, so
    ''' the callers' "&gt; 0" checks only decide which side receives each share.
    ''' </summary>
    Private Function Plane23Transformation(ByVal Theta As Double) As Double()
        Dim TransTran(1, 1) As Double
        ' Newl is accumulated with +=, so it depends on starting at 0.0. A new array is made on
        ' every call.
        Dim Newl(1, 1) As Double
        Dim tempValue(2) As Double
        Dim Comp(1, 1) As Double
        Dim Transform(1, 1) As Double
        Dim tr1(1, 1) As Double
        ' The rotation matrix is laid out as cos, -sin on the first row and sin, cos on the
        ' second. Only the first diagonal entry of Comp is set, so only the first row of Transform
        ' survives into TransTran.
        Transform(0, 0) = Math.Cos(Theta)
        Transform(0, 1) = -Math.Sin(Theta)
        Transform(1, 0) = Math.Sin(Theta)
        Transform(1, 1) = Math.Cos(Theta)
        Comp(0, 0) = 1.0
        For i As Integer = 0 To 1
            For j As Integer = 0 To 1
                TransTran(i, j) = Comp(i, i) * Transform(i, j)
                ' tr1 is the transpose of Transform and is built in the same loop.
                tr1(i, j) = Transform(j, i)
            Next j
        Next i
        '////////////////
        For i As Int32 = 0 To 1
            For j As Int32 = 0 To 1
                For k As Integer = 0 To 1
                    ' Newl(0,0) works out to cos·cos and Newl(1,1) to (-sin)·(-sin), because the
                    ' second row of TransTran is all zeros.
                    Newl(i, j) += tr1(i, k) * TransTran(k, j)  'here is the actual matrix multiplication
                Next k
            Next j
        Next i
        '///////////////
        tempValue(0) = 0.0
        ' For 90 degrees with 3.1416 as pi, Newl(0,0) is close to 0 and Newl(1,1) close to 1, so
        ' almost the whole share goes to index 2.
        tempValue(1) = Newl(0, 0)
        tempValue(2) = Newl(1, 1)

        Return tempValue
    End Function

    ''' <summary>
    ''' Copies the added mass per length.
    ''' </summary>
    Private Function TransferLineMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Add As Double
        ' Copied as read.
        If myInputModel.FrameObj.GetMass(MyName, Add) = 0 Then
            myOutputModel.FrameObj.SetMass(MyName, Add)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Copies the frame's material overwrite name.
    ''' </summary>
    Private Function TransferLineMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim PropName As String = ""
        ' PropName starts empty and is written back as the getter leaves it.
        If myInputModel.FrameObj.GetMaterialOverwrite(MyName, PropName) = 0 Then
            myOutputModel.FrameObj.SetMaterialOverwrite(MyName, PropName)
            retVal = True
        End If
        Return retVal
    End Function

    Private Sub TransferLineLoadAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' The same frame list once more.
        myInputModel.FrameObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Distributed, point and temperature loads are copied in turn, and each is written
            ' with its replace flag set to False.
            TransferLineLoadDistributedAssignments(mySAPObjectNameArr(i))
            TransferLineLoadPointAssignments(mySAPObjectNameArr(i))
            TransferLineLoadTemperatureAssignments(mySAPObjectNameArr(i))
        Next i

    End Sub

    Private Function TransferLineLoadDistributedAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim retError As Int32
        Dim NumberItems As Int32
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim myType() As Int32
        Dim LCSys() As String
        Dim Dir() As Int32
        Dim RD1() As Double
        Dim RD2() As Double
        Dim dist1() As Double
        Dim dist2() As Double
        Dim Val1() As Double
        Dim Val2() As Double
        ' The getter sizes every array to NumberItems entries.
        retError = myInputModel.FrameObj.GetLoadDistributed(MyName, NumberItems, FrameName, LoadPat, myType, LCSys, Dir, RD1, RD2, dist1, dist2, Val1, Val2, CSiAPIv1.eItemType.Objects)
        ' Loads are written only when the read succeeds and at least one item exists. Passing
        ' False keeps earlier items for the same frame.
        If retError = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' Only the absolute distances dist1 and dist2 are sent. RD1 and RD2 are read and
                ' not used.
                myOutputModel.FrameObj.SetLoadDistributed(MyName, LoadPat(i), myType(i), Dir(i), dist1(i), dist2(i), Val1(i), Val2(i), LCSys(i), False, False, CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferLineLoadPointAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim retError As Int32
        Dim NumberItems As Int32
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim myType() As Int32
        Dim LCSys() As String
        Dim Dir() As Int32
        Dim RelDist() As Double
        Dim dist() As Double
        Dim Val1() As Double

        ' The getter sizes every array to NumberItems entries.
        retError = myInputModel.FrameObj.GetLoadPoint(MyName, NumberItems, FrameName, LoadPat, myType, LCSys, Dir, RelDist, dist, Val1, CSiAPIv1.eItemType.Objects)
        If retError = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' Only the absolute distance is sent. RelDist is read and not used.
                myOutputModel.FrameObj.SetLoadPoint(MyName, LoadPat(i), myType(i), Dir(i), dist(i), Val1(i), LCSys(i), False, False, CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferLineLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim retError As Int32
        Dim NumberItems As Int32
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim myType() As Int32
        Dim Val() As Double
        Dim MyOption() As String
        retError = myInputModel.FrameObj.GetLoadTemperature(MyName, NumberItems, FrameName, LoadPat, myType, Val, MyOption, CSiAPIv1.eItemType.Objects)
        If retError = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' The type and option pass through unchanged, and False keeps earlier temperature
                ' items on this frame.
                myOutputModel.FrameObj.SetLoadTemperature(MyName, LoadPat(i), myType(i), Val(i), MyOption(i), False, CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    Private Sub TransferLinkAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' The same link list as in TransferObjects.
        myInputModel.LinkObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Copies the local 2 angle for each link.
            TransferLinkLocalAxisAssignments(mySAPObjectNameArr(i))
            TransferLinkPropertyFDAssignments(mySAPObjectNameArr(i))
        Next i
    End Sub

    Private Function TransferLinkLocalAxisAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Local2Ang As Double
        Dim Advanced As Boolean
        ' Only the local 2 angle is written. Advanced is read and not passed on.
        If myInputModel.LinkObj.GetLocalAxes(MyName, Local2Ang, Advanced) = 0 Then
            myOutputModel.LinkObj.SetLocalAxes(MyName, Local2Ang)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferLinkPropertyFDAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim MyPropName As String
        myInputModel.LinkObj.GetPropertyFD(MyName, MyPropName)

        Return retVal
    End Function

    Private Sub TransferLinkLoadAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        myInputModel.LinkObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Calls the one-argument overload of the same name. The Sub and the Function differ by
            ' parameter list, which VB overloading allows.
            TransferLinkLoadAssignments(mySAPObjectNameArr(i))
        Next i
    End Sub

    Private Function TransferLinkLoadAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim NumberItems As Int32
        Dim Loadpat() As String
        Dim LCSys() As String
        Dim GMultiplier() As String
        Dim GLoad() As Double
        Dim MMult() As Double
        Dim AMult() As Double
        myInputModel.LinkObj.GetLoadGravity(MyName, NumberItems, Loadpat, LCSys, GMultiplier, GLoad, MMult, AMult, CSiAPIv1.eItemType.Objects)
        Return retVal
    End Function

    Private Sub TransferAreaAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' The same area list as in TransferObjects.
        myInputModel.AreaObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        ' Section assignment runs first for each area, so the later steps act on an area that
        ' already has its converted property.
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Add area object section property assignment from input model to output model
            TransferAreaSectionPropertyAssignments(mySAPObjectNameArr(i))

            ' Add area object stiffness modifier assignment from input model to output model
            TransferAreaStiffnessModifierAssignments(mySAPObjectNameArr(i))

            ' Add area object material overwrite assignment from input model to output model
            TransferAreaMaterialOverwriteAssignments(mySAPObjectNameArr(i))

            ' Add area object local axes assignment from input model to output model
            TransferAreaLocalAxesAssignments(mySAPObjectNameArr(i))

            ' Add area object mass assignment from input model to output model
            TransferAreaMassAssignments(mySAPObjectNameArr(i))

            ' Add area object edge constraint assignment from input model to output model
            TransferAreaEdgeConstraintAssignments(mySAPObjectNameArr(i))

            ' Add area object spring assignment from input model to output model
            TransferAreaSpringAssignments(mySAPObjectNameArr(i))

        Next i

        'Delete area section properties from the output model
        myOutputModel.PropArea.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        ' The output's area property list is read only after every area has had its section set.
        For i As Int32 = 0 To mySAPObjectNames - 1
            myOutputModel.PropArea.Delete(mySAPObjectNameArr(i))
        Next i


    End Sub
    ''' <summary>
    ''' The area object already exists in the output, so its design orientation is read there. That
    ''' orientation picks the "_Wall" or "_Slab" twin made in TransferAreaShellProperties. Any other
    ''' orientation leaves the area on the "Default" section set in TransferArea.
    ''' </summary>
    Private Function TransferAreaSectionPropertyAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Temp_DesignOrientation As CSiAPIv1.eAreaDesignOrientation
        Dim ET_AreaSectionProp As String
        Dim Temp_AreaSectionProp As String
        ' For example, property "S1" plus the suffix gives "S1_Wall" or "S1_Slab", the names made
        ' when the properties were transferred.
        If myInputModel.AreaObj.GetProperty(MyName, Temp_AreaSectionProp) = 0 Then
            'Obtain the area design orientation information from output model
            myOutputModel.AreaObj.GetDesignOrientation(MyName, Temp_DesignOrientation)
            'Based on area design orientation from output model, assigned the corresponding converted area section property
            'name to each area object in the output model
            Select Case Temp_DesignOrientation
                Case CSiAPIv1.eAreaDesignOrientation.Wall 'Design as vertical wall
                    ET_AreaSectionProp = Temp_AreaSectionProp + "_Wall"
                    myOutputModel.AreaObj.SetProperty(MyName, ET_AreaSectionProp)
                Case CSiAPIv1.eAreaDesignOrientation.Floor 'Design as horizontal slab
                    ET_AreaSectionProp = Temp_AreaSectionProp + "_Slab"
                    myOutputModel.AreaObj.SetProperty(MyName, ET_AreaSectionProp)
            End Select
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaStiffnessModifierAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Values() As Double
        ' The getter sizes Values, and they are written back unchanged.
        If myInputModel.AreaObj.GetModifiers(MyName, Values) = 0 Then
            myOutputModel.AreaObj.SetModifiers(MyName, Values)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim PropName As String
        ' Copied as read.
        If myInputModel.AreaObj.GetMaterialOverwrite(MyName, PropName) = 0 Then
            myOutputModel.AreaObj.SetMaterialOverwrite(MyName, PropName)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim Ang As Double
        Dim Advanced As Boolean = False
        retVal = False
        ' Only the angle is written. Advanced starts as False and is then filled by the getter.
        If myInputModel.AreaObj.GetLocalAxes(MyName, Ang, Advanced) = 0 Then
            myOutputModel.AreaObj.SetLocalAxes(MyName, Ang)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' Copies the added mass per area.
    ''' </summary>
    Private Function TransferAreaMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim MassOverArea As Double
        ' Copied as read.
        If myInputModel.AreaObj.GetMass(MyName, MassOverArea) = 0 Then
            myOutputModel.AreaObj.SetMass(MyName, MassOverArea)
            retVal = True
        End If
        Return retVal
    End Function
    Private Function TransferAreaEdgeConstraintAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim Constrained As Boolean
        ' Copied as read.
        If myInputModel.AreaObj.GetEdgeConstraint(MyName, Constrained) = 0 Then
            myOutputModel.AreaObj.SetEdgeConstraint(MyName, Constrained)
            retVal = True
        End If
        Return retVal
    End Function
    ''' <summary>
    ''' The area counterpart of the line-spring fold. All qualifying springs on one area become a
    ''' single property named "Area_Spring" followed by the area name. X1, X2 and X3 collect
    ''' stiffness by SimpleType, as for frames.
    ''' </summary>
    Private Function TransferAreaSpringAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim NumberItems As Int32
        Dim SpringType() As Int32
        Dim K() As Double
        Dim SimpleType() As Int32
        Dim LinkProp() As String
        Dim Face() As Int32
        Dim LocalOneType() As Int32
        Dim Dir() As Int32
        Dim Outward() As Boolean
        Dim dx() As Double, dy() As Double, dz() As Double
        Dim CSysC() As String
        Dim Ang() As Double
        Dim X1(2) As Double, X2(2) As Double, X3(2) As Double
        Dim Temp1 As Double
        Dim Term2(2) As Double
        Dim set3 As Int32
        Dim Transform(8) As Double
        Dim Comp(8) As Double
        Dim Trans16(8) As Double
        retVal = False
        Dim Advanced As Boolean
        ' The getter sizes every spring array to NumberItems entries. A nonzero return writes no
        ' property and leaves retVal False.
        If myInputModel.AreaObj.GetSpring(MyName, NumberItems, SpringType, K, SimpleType, LinkProp, Face, LocalOneType, Dir, Outward, dx, dy, dz, CSysC, Ang) = 0 Then
            Dim name1 As String
            'determine how to deal with the combinations
            For i As Int32 = 0 To NumberItems - 1
                ' Springs of SpringType 2 are skipped, and so are those with Face equal to -2 or
                ' greater than 0.
                If SpringType(i) <> 2 AndAlso Not (Face(i) = -2 Or Face(i) > 0) Then
                    Select Case SimpleType(i)
                        Case 1
                            Select Case LocalOneType(i)
                                Case 1
                                    Select Case Math.Abs(Dir(i))
                                        Case 1
                                            ' For example, two qualifying springs with K = 30 and
                                            ' Dir 1 and -1 leave X1(0) = 60.
                                            X1(0) += K(i)
                                        Case 2
                                            X1(1) += K(i)
                                        Case 3
                                            X1(2) += K(i)
                                    End Select
                                Case 2
                                    ' For areas, the angle and face-normal case loads local axis 3
                                    ' only.
                                    X1(2) += K(i)
                                Case 3
                                    ' Local components are used with their sign, as in the frame
                                    ' version.
                                    If (CSysC(i) = "Local") Then
                                        X1(0) += K(i) * dx(i)
                                        X1(1) += K(i) * dy(i)
                                        X1(2) += K(i) * dz(i)
                                    ElseIf (CSysC(i) = "GLOBAL") Then
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        X1(0) += Math.Abs(Term2(0)) * K(i)
                                        X1(1) += Math.Abs(Term2(1)) * K(i)
                                        X1(2) += Math.Abs(Term2(2)) * K(i)
                                    Else
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        X1(0) += Math.Abs(Term2(0)) * K(i)
                                        X1(1) += Math.Abs(Term2(1)) * K(i)
                                        X1(2) += Math.Abs(Term2(2)) * K(i)
                                    End If
                            End Select
                        Case 2
                            Select Case LocalOneType(i)
                                Case 1
                                    Select Case Dir(i)
                                        Case 1
                                            X2(0) += K(i)
                                        Case 2
                                            X2(1) += K(i)
                                        Case 3
                                            X2(2) += K(i)
                                        Case -1
                                            X3(0) += K(i)
                                        Case -2
                                            X3(1) += K(i)
                                        Case -3
                                            X3(2) += K(i)
                                    End Select
                                Case 2
                                    ' With type 2, an outward spring goes to X3 and an inward one
                                    ' to X2. The type 3 block below does the reverse.
                                    If Outward(i) = True Then
                                        X3(2) += K(i)
                                    Else
                                        X2(2) += K(i)
                                    End If
                                Case 3
                                    If (CSysC(i) = "Local") Then
                                        X2(0) += K(i) * dx(i)
                                        X2(1) += K(i) * dy(i)
                                        X2(2) += K(i) * dz(i)
                                    ElseIf (CSysC(i) = "GLOBAL") Then
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        For j As Integer = 0 To 2
                                            ' Transformed components are split by sign, as in the
                                            ' frame version. A positive entry adds to X2, and a
                                            ' zero or negative one adds its magnitude to X3.
                                            If Term2(j) > 0 Then
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next j
                                    Else
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        For j As Integer = 0 To 2
                                            If Term2(j) > 0 Then
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next j
                                    End If
                            End Select
                        Case 3
                            Select Case LocalOneType(i)
                                Case 1
                                    Select Case Dir(i)
                                        Case 1
                                            ' The mirror of type 2: positive directions go to X3
                                            ' and negative ones to X2.
                                            X3(0) += K(i)
                                        Case 2
                                            X3(1) += K(i)
                                        Case 3
                                            X3(2) += K(i)
                                        Case -1
                                            X2(0) += K(i)
                                        Case -2
                                            X2(1) += K(i)
                                        Case -3
                                            X2(2) += K(i)
                                    End Select
                                Case 2
                                    If Outward(i) = True Then
                                        X2(2) += K(i)
                                    Else
                                        X3(2) += K(i)
                                    End If
                                Case 3
                                    If (CSysC(i) = "Local") Then
                                        X3(0) += K(i) * dx(i)
                                        X3(1) += K(i) * dy(i)
                                        X3(2) += K(i) * dz(i)
                                    ElseIf (CSysC(i) = "GLOBAL") Then
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Transform)
                                        For j As Integer = 0 To 2
                                            If Term2(j) > 0 Then
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next j
                                    Else
                                        myInputModel.AreaObj.GetTransformationMatrix(MyName, Transform, Advanced)
                                        myInputModel.CoordSys.GetTransformationMatrix(CSysC(i), Comp)
                                        Trans16 = CalculateTransformAL(Transform, Comp)
                                        Term2 = TransformationCalculation(dx(i), dy(i), dz(i), Trans16)
                                        For j As Integer = 0 To 2
                                            If Term2(j) > 0 Then
                                                X3(j) += Math.Abs(Term2(j)) * K(i)
                                            Else
                                                X2(j) += Math.Abs(Term2(j)) * K(i)
                                            End If
                                        Next j
                                    End If
                            End Select
                    End Select
                End If
            Next i

            ' Axes 1 and 2 keep X1 and add X2 only when X2 equals X3. Only axis 3 picks between X2
            ' and X3.
            If X1(0) <> 0 Then
                If X2(0) = X3(0) Then
                    X1(0) += X2(0)
                End If
            End If
            If X1(1) <> 0 Then
                ' For example, X1(1) = 80 with X2(1) = X3(1) = 5 gives 85. With unequal values,
                ' X1(1) stays 80.
                If X2(1) = X3(1) Then
                    X1(1) += X2(1)
                End If
            End If
            ' Axis 3 rule: a nonzero X1 wins, with X2 added and set3 = 0 when X2 = X3. Otherwise
            ' the larger of X2 and X3 is used, with set3 = 1 or 2. When X1(2) = 0 and X2(2) =
            ' X3(2), Temp1 and set3 stay 0.
            If X1(2) <> 0 Then
                ' For example, X1(2) = 40 with X2(2) = 10 and X3(2) = 0 leaves Temp1 = 40 and set3
                ' at its starting 0.
                Temp1 = X1(2)
                If X2(2) = X3(2) Then
                    Temp1 = X1(2) + X2(2)
                    set3 = 0
                End If
            ElseIf X2(2) > X3(2) Then
                Temp1 = X2(2)
                set3 = 1
            ElseIf X2(2) < X3(2) Then
                Temp1 = X3(2)
                set3 = 2
            End If
            If NumberItems > 0 Then
                ' For example, area "A5" gets the property "Area_SpringA5".
                name1 = "Area_Spring" + MyName
                ' The axis 1 and axis 2 values go in as X1(0) and X1(1), and axis 3 as Temp1 with
                ' set3.
                myOutputModel.PropAreaSpring.SetAreaSpringProp(name1, X1(0), X1(1), Temp1, set3, 1, "", 0, 0, 0, "", "")
                'now assign to the area object
                myOutputModel.AreaObj.SetSpringAssignment(MyName, name1)
            End If
            ' Unlike the frame version, retVal becomes True whenever the spring read succeeds.
            retVal = True
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Returns the diagonal of Tᵀ·D·T, where D = diag(StiffX, StiffY, StiffZ) and T is the 3x3
    ''' matrix read row-major from TransformArray. Each result is the sum over k of T(k,i)²·D(k,k).
    ''' With T as the identity the inputs come back unchanged. With T = [[0,1,0],[-1,0,0],[0,0,1]]
    ''' the result is (StiffY, StiffX, StiffZ).
    ''' </summary>
    Private Function TransformationCalculation(ByVal StiffX As Double, ByVal StiffY As Double, ByVal StiffZ As Double, ByVal TransformArray() As Double) As Double()
        Dim TransTran(2, 2) As Double
        ' Newl is accumulated with +=, so it depends on starting at 0.0. A new array is made on
        ' every call.
        Dim Newl(2, 2) As Double
        Dim tempValue(2) As Double
        Dim Comp(2, 2) As Double
        Dim Transform(2, 2) As Double
        Dim tr1(2, 2) As Double
        ' Only the diagonal of Comp is set. The off-diagonal entries stay at 0.0.
        Comp(0, 0) = StiffX
        Comp(1, 1) = StiffY
        Comp(2, 2) = StiffZ
        'set up the eigenvectors, their transpose and Stiffness Matrix * Eigenvector
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                ' TransformArray must hold at least 9 entries in row-major order: entry (i, j) is
                ' at 3*i + j, so (1, 2) is at index 5. tr1 is the transpose of the same data.
                Transform(i, j) = TransformArray((3 * i) + j)
                tr1(i, j) = TransformArray((3 * j) + i)
                ' Comp is diagonal, so scaling row i of Transform by Comp(i, i) is the same as the
                ' product D·T.
                TransTran(i, j) = Comp(i, i) * Transform(i, j)
            Next j
        Next i
        'Use K = (Eigenvector)transpose * (Stiffness Matrix) * (Eigenvector)
        '////////////////
        For i As Int32 = 0 To 2
            For j As Int32 = 0 To 2
                For k As Integer = 0 To 2
                    ' Newl becomes tr1·TransTran, that is Tᵀ·(D·T).
                    Newl(i, j) += tr1(i, k) * TransTran(k, j)  'here is the actual matrix multiplication
                Next k
            Next j
        Next i
        'apply the stiffness values to the diagonals
        tempValue(0) = Newl(0, 0)
        tempValue(1) = Newl(1, 1)
        tempValue(2) = Newl(2, 2)

        Return tempValue
    End Function

    ''' <summary>
    ''' Returns Transform2ᵀ·Transform1 as a 9-entry row-major array. Transform2 is read transposed
    ''' (entry (i, j) from index 3*j + i), and Transform1 is read as stored. The spring code passes
    ''' the object matrix first and the coordinate-system matrix second.
    ''' </summary>
    Private Function CalculateTransformAL(ByVal Transform1() As Double, ByVal Transform2() As Double) As Double()
        Dim tempValue(8) As Double
        Dim tempFirst, tempSecond, tempResult As Double(,)
        ReDim tempFirst(2, 2)
        ReDim tempSecond(2, 2)
        ' tempResult is accumulated with +=, so it depends on starting at 0.0 after ReDim.
        ReDim tempResult(2, 2)

        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                ' Transform2 is read transposed and Transform1 as stored. With Transform2 the
                ' identity, the result is Transform1 unchanged.
                tempFirst(i, j) = Transform2((3 * j) + i)
                tempSecond(i, j) = Transform1((3 * i) + j)
            Next j
        Next i

        'the actual calculation
        For i As Integer = 0 To 2
            For j As Integer = 0 To 2
                For k As Integer = 0 To 2
                    ' This is the standard 3x3 product over k.
                    tempResult(i, j) += tempFirst(i, k) * tempSecond(k, j)
                Next k
                ' tempResult(i, j) is complete once the k loop ends, so it can be flattened inside
                ' the j loop.
                tempValue((3 * i) + j) = tempResult(i, j)
            Next j
        Next i
        ' The same row-major layout as the matrices read from GetTransformationMatrix, so the
        ' result can go straight to TransformationCalculation.
        Return tempValue
    End Function


    Private Sub TransferAreaLoadAssignments()
        Dim mySAPObjectNames As Int32
        Dim mySAPObjectNameArr() As String
        ' The same area list as in TransferObjects.
        myInputModel.AreaObj.GetNameList(mySAPObjectNames, mySAPObjectNameArr)
        For i As Int32 = 0 To mySAPObjectNames - 1
            ' Uniform, temperature and wind-pressure loads are copied in turn for each area.
            TransferAreaLoadUniformAssignments(mySAPObjectNameArr(i))
            TransferAreaLoadTemperatureAssignments(mySAPObjectNameArr(i))
            TransferAreaLoadWindPressureAssignments(mySAPObjectNameArr(i))
        Next i

    End Sub
    Private Function TransferAreaLoadUniformAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim NumberItems As Int32
        Dim AreaName() As String
        Dim Loadpat() As String
        Dim CSys() As String
        Dim Dir() As Int32
        Dim Value() As Double
        Dim ReplaceExisting As Boolean = False
        retVal = False

        ' ReplaceExisting is False, so several uniform loads on one area are all kept.
        If myInputModel.AreaObj.GetLoadUniform(MyName, NumberItems, AreaName, Loadpat, CSys, Dir, Value, CSiAPIv1.eItemType.Objects) = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' The setter takes Value(i) before Dir(i), the reverse of the getter's order.
                myOutputModel.AreaObj.SetLoadUniform(MyName, Loadpat(i), Value(i), Dir(i), ReplaceExisting, CSys(i), CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferAreaLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean
        Dim NumberItems As Int32
        Dim AreaName() As String
        Dim Loadpat() As String
        Dim MyType() As Int32
        Dim TOption() As String
        Dim Temp() As Double
        Dim ReplaceExisting As Boolean = False
        retVal = False

        ' ReplaceExisting is False, so several temperature loads on one area are all kept.
        If myInputModel.AreaObj.GetLoadTemperature(MyName, NumberItems, AreaName, Loadpat, MyType, Temp, TOption, CSiAPIv1.eItemType.Objects) = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' The temperature and option go in the same order as the getter returned them.
                myOutputModel.AreaObj.SetLoadTemperature(MyName, Loadpat(i), MyType(i), Temp(i), TOption(i), ReplaceExisting, CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    Private Function TransferAreaLoadWindPressureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        Dim NumberItems As Int32
        Dim AreaName() As String
        Dim Loadpat() As String
        Dim myType() As Int32
        Dim Cp() As Double

        ' The wind pressure coefficient is copied per item with its load pattern and type.
        If myInputModel.AreaObj.GetLoadWindPressure(MyName, NumberItems, AreaName, Loadpat, myType, Cp, CSiAPIv1.eItemType.Objects) = 0 And NumberItems > 0 Then
            For i As Int32 = 0 To NumberItems - 1
                ' Each coefficient is written with its own pattern and type.
                myOutputModel.AreaObj.SetLoadWindPressure(MyName, Loadpat(i), myType(i), Cp(i), CSiAPIv1.eItemType.Objects)
            Next i
            retVal = True
        End If
        Return retVal
    End Function

    ''' <summary>
    ''' Called once from Convert, after the last transfer and before the save.
    ''' </summary>
    Private Sub RefreshView()
        ' Runs once all transfers are done and before the file is saved.
        myOutputModel.View.RefreshView(0, True)
    End Sub
End Class
