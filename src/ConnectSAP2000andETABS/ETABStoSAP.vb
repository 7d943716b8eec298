' Copies a structural model between two application instances reached through the CSiAPIv1
' interface. Convert starts both applications, opens the input file and gives a blank output model
' the input's units. It then copies definitions, objects and assignments in that order and saves
' the result beside the input under the outFileExt extension. The copying methods mostly read a
' record from myInputModel by name and, when the read returns 0, write the same values to
' myOutputModel under that name. Order matters because later records name earlier ones, and the
' version flags set in TransferFrameSections are shared state that the section and insertion-point
' methods read afterwards.
Imports CSiAPIv1

''' <summary>
''' Every member other than the constructor works on the model fields that Convert fills, so Convert
''' is the only entry point that leaves the instance usable. Each private Transfer method reads
''' myInputModel and writes myOutputModel.
''' </summary>
Public Class ETABStoSAP
    'Some global variables that are needed throughout the program
    Private myOutputObj As cOAPI, myOutputModel As cSapModel, myOutputDBUnits As eUnits, myOutputPresentUnits As eUnits
    ''' <summary>
    ''' Input-side counterparts of the output fields above. Convert fills both sets, and the output
    ''' unit fields are copied from the input ones so the two models start in the same units.
    ''' </summary>
    Private myInputObj As cOAPI, myInputModel As cSapModel, myInputDBUnits As eUnits, myInputPresentUnits As eUnits
    ''' <summary>
    ''' Appended to the input file's base name when Convert builds the save path, so the output
    ''' lands in the input's folder under the same base name.
    ''' </summary>
    Private outFileExt As String = ".sdb"
    ''' <summary>
    ''' TransferLine and TransferLink append one line to this for each frame or link that the output
    ''' named differently. Nothing in this class clears it, so text accumulates across calls to
    ''' Convert on the same instance.
    ''' </summary>
    Private errorString As String
    ''' <summary>
    ''' Created in Convert only to read the client-side API version into clientAPIVersion.
    ''' </summary>
    Private myHelper As cHelper

    ''' <summary>
    ''' Version numbers read in Convert: the client's from myHelper and each application's from its
    ''' own cOAPI object. ETABSVersion and SAPVersion drive the availability flags below.
    ''' </summary>
    Private clientAPIVersion As Double
    Private ETABSVersion As Double
    Private SAPVersion As Double

    ''' <summary>
    ''' Feature flags set in TransferFrameSections from the version numbers. The ETABS pair chooses
    ''' which input getters run and the SAP pair chooses which output setters run. The frame section
    ''' and insertion-point transfers read them, so TransferFrameSections has to run before either.
    ''' </summary>
    Private ETABSFrameSectionRadiusAvailable As Boolean
    Private ETABSFrameSectionMirrorAvailable As Boolean
    Private SAPFrameSectionRadiusAvailable As Boolean
    Private SAPFrameSectionMirrorAvailable As Boolean

    ''' <summary>
    ''' Leaves every field at its default; Convert does all the setup.
    ''' </summary>
    Friend Sub New()
    End Sub

    ''' <summary>
    ''' Runs one full conversion of inFileName in a fixed order. The input file is opened before its
    ''' units are read, and those units seed the output application's start. Both version numbers
    ''' are read before TransferDefinitions, because TransferFrameSections derives its flags from
    ''' them. Any exception from the API or a transfer jumps to the Catch, which shows a message box
    ''' and skips the save, so a failed run writes no output file.
    ''' </summary>
    Friend Sub Convert(ByRef etabsObj As cOAPI, ByRef sapObj As cOAPI, ByVal inFileName As String)
        Try
            'Initialize output file locally
            myInputObj = etabsObj
            ' The ByRef arguments are only stored here; from this point etabsObj is the source of
            ' every read and sapObj the target of every write.
            myOutputObj = sapObj

            'Initialize input file
            myInputObj.ApplicationStart()
            myInputModel = myInputObj.SapModel
            ' The file is opened before GetDatabaseUnits, so the units read belong to that file
            ' rather than to the application's start-up state.
            myInputModel.File.OpenFile(inFileName)
            myInputDBUnits = myInputModel.GetDatabaseUnits

            ' The output takes the input's database units. A positive value is passed to
            ' ApplicationStart together with True and an empty file name; a value of 0 or below
            ' falls back to the parameterless start.
            myOutputDBUnits = myInputDBUnits
            If (myInputDBUnits > 0) Then
                myOutputObj.ApplicationStart(myOutputDBUnits, True, "")
            Else
                myOutputObj.ApplicationStart()
            End If
            myOutputModel = myOutputObj.SapModel
            ' The output model is initialized in kip_in_F and NewBlank then creates the empty
            ' model that receives every transfer. The present units are replaced just below
            ' whenever the input reports a positive value.
            myOutputModel.InitializeNewModel(eUnits.kip_in_F)
            myOutputModel.File.NewBlank()

            myHelper = New Helper
            ' Read after both applications have started and before TransferDefinitions, where
            ' TransferFrameSections compares ETABSVersion and SAPVersion with fixed thresholds.
            clientAPIVersion = myHelper.GetOAPIVersionNumber
            ETABSVersion = etabsObj.GetOAPIVersionNumber
            SAPVersion = sapObj.GetOAPIVersionNumber

            'Set the units
            myInputPresentUnits = myInputModel.GetPresentUnits
            ' The present units are copied so that values read from the input are written to the
            ' output in the same units. The copy happens only for a value above 0; otherwise the
            ' output keeps kip_in_F.
            myOutputPresentUnits = myInputPresentUnits
            If (myInputPresentUnits > 0) Then
                myOutputModel.SetPresentUnits(myOutputPresentUnits)
            End If

            'Transfer data between models
            TransferDefinitions()
            ' Runs after TransferDefinitions because frames, links and areas are created with
            ' section, property and material names that must already exist. Objects are created
            ' before assignments, because every assignment method addresses an output object by
            ' the input's name.
            TransferObjects()
            ' Assignments run last; their load steps name load patterns that TransferLoadPatterns
            ' created during the definitions step.
            TransferAssignments()

            'Refresh the model view
            RefreshView()

            'Save the output file
            Dim myOutFileName As String
            ' Builds the save path from the input's folder, base name and outFileExt. Example:
            ' inFileName models\tower.edb gives models, tower and .sdb, joined as models\tower.sdb
            ' on Windows.
            myOutFileName = System.IO.Path.GetDirectoryName(inFileName) & System.IO.Path.DirectorySeparatorChar _
                            & System.IO.Path.GetFileNameWithoutExtension(inFileName) _
                            & outFileExt
            ' Save is the last statement in the Try, so it is reached only when every transfer
            ' before it finished without throwing.
            myOutputModel.File.Save(myOutFileName)
        Catch ex As Exception
            ' A single message box reports the exception text, and the conversion ends here
            ' without a save.
            MsgBox("An error occurred converting the data file." & System.Environment.NewLine _
                & "Error Message: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Materials go first because frame section, rebar and area property records carry material
    ''' names. Load patterns are created here, ahead of TransferAssignments, so that every load
    ''' assignment finds its pattern.
    ''' </summary>
    Private Sub TransferDefinitions()

        'Transfer the material properties
        TransferMaterials()

        'Transfer the frame section properties
        TransferFrameSections()

        'Transfer the link and support properties
        TransferLinkSupportProperties()

        'Transfer the area (shell & plane) properties
        TransferAreaProperties()

        'Transfer the load patters and cases
        TransferLoadPatterns()

    End Sub

    ''' <summary>
    ''' For each material name, recreates the material with its type, symmetry code, region and
    ''' standard. The name then goes to the helper for its type, followed by damping and weight or
    ''' mass. A failed GetMaterial skips only SetMaterial; the later steps still run for that name.
    ''' </summary>
    Private Sub TransferMaterials()

        'Create a list of all materials
        Dim numberMaterials As Integer
        Dim materialNames() As String
        ' GetNameList fills both the count and the name array, and the loop runs count times, so a
        ' model without materials runs it zero times.
        myInputModel.PropMaterial.GetNameList(numberMaterials, materialNames)

        'Transfer each material
        Dim i As Integer
        For i = 0 To numberMaterials - 1

            'Get the basic material data and set
            Dim matType As eMatType
            Dim symType As Integer
            Dim region As String
            Dim standard As String
            ' SetMaterial runs only on a return of 0, the success value that every read in this
            ' class is tested against.
            If (myInputModel.PropMaterial.GetMaterial( _
                        materialNames(i), matType, symType, region, standard) = 0) Then
                myOutputModel.PropMaterial.SetMaterial(materialNames(i), matType, symType, region, _
                                                        standard)
            End If

            'Transfer other material properties
            Select Case matType

                ' matType picks one helper, and each helper returns whether its design read
                ' succeeded. That Boolean does not change the flow: Exit Select and reaching the
                ' end of the case both lead to the damping step, and Tendon's result is discarded.
                Case eMatType.Aluminum
                    If Not TransferMatAluminumProp(materialNames(i)) Then Exit Select

                Case eMatType.ColdFormed
                    If Not TransferMatColdFormedProp(materialNames(i)) Then Exit Select

                Case eMatType.Concrete
                    If Not TransferMatConcreteProp(materialNames(i)) Then Exit Select

                Case eMatType.NoDesign
                    If Not TransferMatNoDesignProp(materialNames(i)) Then Exit Select

                Case eMatType.Rebar
                    If Not TransferMatRebarProp(materialNames(i)) Then Exit Select

                Case eMatType.Steel
                    If Not TransferMatSteelProp(materialNames(i)) Then Exit Select

                Case eMatType.Tendon
                    TransferMatTendonProp(materialNames(i))

            End Select

            'Transfer material damping information
            Dim numericalModel As Double, exponentialModel As Double, hysteretic As Double
            Dim initialHysteretic As Double, equivalentViscous As Double
            ' Nothing fills the last position of both GetDamping and SetDamping, the same trailing
            ' slot that the design and curve calls elsewhere in this class fill with Nothing.
            If (myInputModel.PropMaterial.GetDamping(materialNames(i), numericalModel, _
                                exponentialModel, hysteretic, initialHysteretic, _
                                equivalentViscous, Nothing) = 0) Then
                myOutputModel.PropMaterial.SetDamping(materialNames(i), numericalModel, exponentialModel, _
                                                        hysteretic, initialHysteretic, _
                                                        equivalentViscous, Nothing)
            End If

            'Transfer the mass and weight
            Dim wf As Double = 0.0, mf As Double = 0.0
            ' wf and mf start at 0, so the test below compares a defined value.
            If (myInputModel.PropMaterial.GetWeightAndMass( _
                        materialNames(i), wf, mf, Nothing) = 0) Then
                ' Only one of the two values is written. A weight of 0 sends the mass with option
                ' 2, and any other weight sends the weight with option 1. Example: wf = 0.15 and
                ' mf = 0.0047 writes option 1 with 0.15, while wf = 0 and mf = 0.0047 writes
                ' option 2 with 0.0047.
                If (wf = 0) Then
                    myOutputModel.PropMaterial.SetWeightAndMass(materialNames(i), 2, mf, Nothing)
                Else
                    myOutputModel.PropMaterial.SetWeightAndMass(materialNames(i), 1, wf, Nothing)
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Copies aluminum design data, then the mechanical properties chosen by the symmetry code,
    ''' then the stress-strain curve. Returns True once the design read succeeds; the later steps
    ''' run only in that case, and their results do not change the return value.
    ''' </summary>
    Private Function TransferMatAluminumProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic aluminum design data and set
        Dim color As Integer
        Dim alSymType As String
        Dim designType As Double
        Dim yieldStress As Double
        Dim uTensileStress As Double
        Dim minElongation As Double
        Dim strnHardnessExp As Integer
        Dim numberPairs As Integer
        Dim pointIDs() As Integer
        Dim stresses() As Double
        Dim strains() As Double
        Dim Notes As String = ""
        Dim UnitWeight As Double = 0
        If (myInputModel.PropMaterial.GetOAluminum( _
                    MyName, color, alSymType, designType, yieldStress, _
                    uTensileStress, minElongation, strnHardnessExp, Nothing) = 0) Then

            myOutputModel.PropMaterial.SetOAluminum( _
                MyName, color, alSymType, designType, yieldStress, _
                uTensileStress, minElongation, strnHardnessExp, Nothing)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            ' The symmetry code is read again through GetTypeOAPI instead of being passed in.
            ' Codes 0, 1, 2 and 3 route to the isotropic, orthotropic, anisotropic and uniaxial
            ' helpers, and any other code copies no mechanical properties.
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the stress-strain curve
            If (myInputModel.PropMaterial.GetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                ' Here the curve is copied whatever the stress-strain type. The concrete, rebar,
                ' steel and tendon helpers copy it only when ssType is 0. Notes and UnitWeight are
                ' read, but only the points, stresses and strains are written.
                myOutputModel.PropMaterial.SetSSCurve( _
                    MyName, numberPairs, pointIDs, stresses, strains, Nothing)
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same three steps as the aluminum helper, carrying the cold-formed values fy, fu and Ey; the
    ''' curve is again copied unconditionally.
    ''' </summary>
    Private Function TransferMatColdFormedProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic cold formed design data and set
        Dim fy As Double
        Dim fu As Double
        Dim Ey As Integer
        Dim numberPairs As Integer
        Dim pointIDs() As Integer
        Dim stresses() As Double
        Dim strains() As Double
        Dim Notes As String = ""
        Dim UnitWeight As Double = 0
        If (myInputModel.PropMaterial.GetOColdFormed( _
                    MyName, fy, fu, Ey, Nothing) = 0) Then

            myOutputModel.PropMaterial.SetOColdFormed( _
                MyName, fy, fu, Ey, Nothing)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the stress-strain curve
            If (myInputModel.PropMaterial.GetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                myOutputModel.PropMaterial.SetSSCurve( _
                    MyName, numberPairs, pointIDs, stresses, strains, Nothing)
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies concrete design data with the hysteresis code clamped, then mechanical properties by
    ''' symmetry code, then the user curve when ssType is 0. Returns True when GetOConcrete_1
    ''' succeeds.
    ''' </summary>
    Private Function TransferMatConcreteProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic concrete design data and set
        Dim fc As Double, isLightweight As Boolean, fcsfactor As Double
        Dim ssType As Integer, ssHysType As Integer, strainAtFc As Double, strainUltimate As Double
        Dim finalSlope As Double, frictionAngle As Double, dilatationalAngle As Double
        If (myInputModel.PropMaterial.GetOConcrete_1(MyName, _
                    fc, isLightweight, fcsfactor, ssType, ssHysType, strainAtFc, _
                    strainUltimate, finalSlope, frictionAngle, dilatationalAngle, _
                    Nothing) = 0) Then

            ' Hysteresis codes above 2 are written as 1; 2 and lower pass through unchanged.
            ' Example: ssHysType 4 is written as 1, and ssHysType 2 stays 2.
            If (ssHysType > 2) Then
                ssHysType = 1
            End If
            myOutputModel.PropMaterial.SetOConcrete_1(MyName, _
                    fc, isLightweight, fcsfactor, ssType, ssHysType, strainAtFc, _
                    strainUltimate, finalSlope, frictionAngle, dilatationalAngle, _
                    Nothing)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the user defined stress-strain curve
            If (ssType = 0) Then
                ' This block runs only when ssType is 0; for any other stress-strain type no curve
                ' is copied.
                Dim numberPairs As Integer
                Dim pointIDs() As Integer
                Dim stresses() As Double
                Dim strains() As Double
                Dim Notes As String = ""
                Dim UnitWeight As Double = 0
                If (myInputModel.PropMaterial.GetSSCurve( _
                            MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                    myOutputModel.PropMaterial.SetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Nothing)
                End If
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies the three values from GetONoDesign, then the mechanical properties and the curve,
    ''' with no stress-strain type test.
    ''' </summary>
    Private Function TransferMatNoDesignProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic no design data and set
        Dim E As Double, G As Double, U As Double
        If (myInputModel.PropMaterial.GetONoDesign( _
                    MyName, E, G, U) = 0) Then

            myOutputModel.PropMaterial.SetONoDesign( _
                MyName, E, G, U)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the stress-strain curve
            Dim numberPairs As Integer
            Dim pointIDs() As Integer
            Dim stresses() As Double
            Dim strains() As Double
            Dim Notes As String = ""
            Dim UnitWeight As Double = 0
            ' U, the third value from GetONoDesign, fills the last argument of both GetSSCurve and
            ' SetSSCurve, where the other material helpers pass Nothing.
            If (myInputModel.PropMaterial.GetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, U) = 0) Then
                myOutputModel.PropMaterial.SetSSCurve( _
                    MyName, numberPairs, pointIDs, stresses, strains, U)
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same steps as the steel helper, with useCaltransSSDefaults and PoissonsRatio copied as read
    ''' in place of the rupture strain.
    ''' </summary>
    Private Function TransferMatRebarProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic rebar design data and set
        Dim fy As Double, fu As Double, eFy As Double, eFu As Double
        Dim ssType As Integer, ssHysType As Integer, strainAtHardening As Double, strainAtMaxStress As Double
        Dim finalSlope As Double, useCaltransSSDefaults As Boolean
        Dim PoissonsRatio As Double
        If (myInputModel.PropMaterial.GetORebar_1(MyName, _
                    fy, fu, eFy, eFu, ssType, ssHysType, strainAtHardening, strainAtMaxStress, _
                    finalSlope, useCaltransSSDefaults, PoissonsRatio) = 0) Then

            ' Same clamp as the concrete helper: hysteresis codes above 2 become 1.
            If (ssHysType > 2) Then
                ssHysType = 1
            End If

            myOutputModel.PropMaterial.SetORebar_1(MyName, _
                    fy, fu, eFy, eFu, ssType, ssHysType, strainAtHardening, strainAtMaxStress, _
                    finalSlope, useCaltransSSDefaults, PoissonsRatio)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the user defined stress-strain curve
            If (ssType = 0) Then
                Dim numberPairs As Integer
                Dim pointIDs() As Integer
                Dim stresses() As Double
                Dim strains() As Double
                Dim Notes As String = ""
                Dim UnitWeight As Double = 0
                If (myInputModel.PropMaterial.GetSSCurve( _
                            MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                    myOutputModel.PropMaterial.SetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Nothing)
                End If
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies steel design values including strainAtRupture, clamps the hysteresis code, then
    ''' copies the mechanical properties by symmetry code and the user curve when ssType is 0.
    ''' Returns True when GetOSteel_1 succeeds.
    ''' </summary>
    Private Function TransferMatSteelProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic steel design data and set
        Dim fy As Double, fu As Double, eFy As Double, eFu As Double
        Dim ssType As Integer, ssHysType As Integer, strainAtHardening As Double, strainAtMaxStress As Double
        Dim strainAtRupture As Double, finalSlope As Double
        If (myInputModel.PropMaterial.GetOSteel_1(MyName, _
                    fy, fu, eFy, eFu, ssType, ssHysType, strainAtHardening, strainAtMaxStress, _
                    strainAtRupture, finalSlope, Nothing) = 0) Then

            If (ssHysType > 2) Then
                ssHysType = 1
            End If

            myOutputModel.PropMaterial.SetOSteel_1(MyName, _
                    fy, fu, eFy, eFu, ssType, ssHysType, strainAtHardening, strainAtMaxStress, _
                    strainAtRupture, finalSlope, Nothing)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the user defined stress-strain curve
            If (ssType = 0) Then
                Dim numberPairs As Integer
                Dim pointIDs() As Integer
                Dim stresses() As Double
                Dim strains() As Double
                Dim Notes As String = ""
                Dim UnitWeight As Double = 0
                If (myInputModel.PropMaterial.GetSSCurve( _
                            MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                    myOutputModel.PropMaterial.SetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Nothing)
                End If
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Tendon version of the same pattern, carrying fy, fu and fpjratio with the hysteresis clamp;
    ''' TransferMaterials does not use its Boolean result.
    ''' </summary>
    Private Function TransferMatTendonProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the basic tendon design data and set
        Dim fy As Double, fu As Double
        Dim ssType As Integer, ssHysType As Integer
        Dim fpjratio As Double
        If (myInputModel.PropMaterial.GetOTendon_1(MyName, _
                    fy, fu, ssType, ssHysType, fpjratio, Nothing) = 0) Then

            If (ssHysType > 2) Then
                ssHysType = 1
            End If
            myOutputModel.PropMaterial.SetOTendon_1(MyName, _
                    fy, fu, ssType, ssHysType, fpjratio, Nothing)
            retVal = True

            'Transfer other material properties
            Dim matType As eMatType
            Dim symType As Integer
            myInputModel.PropMaterial.GetTypeOAPI(MyName, matType, symType)
            Select Case symType
                Case 0
                    If Not TransferMatIsotropicProp(MyName) Then Exit Select
                Case 1
                    If Not TransferMatOrthotropicProp(MyName) Then Exit Select
                Case 2
                    If Not TransferMatAnisotropicProp(MyName) Then Exit Select
                Case 3
                    TransferMatUniaxialProp(MyName)
            End Select

            'Transfer the user defined stress-strain curve
            If (ssType = 0) Then
                Dim numberPairs As Integer
                Dim pointIDs() As Integer
                Dim stresses() As Double
                Dim strains() As Double
                Dim Notes As String = ""
                Dim UnitWeight As Double = 0
                If (myInputModel.PropMaterial.GetSSCurve( _
                            MyName, numberPairs, pointIDs, stresses, strains, Notes, UnitWeight, Nothing) = 0) Then
                    myOutputModel.PropMaterial.SetSSCurve( _
                        MyName, numberPairs, pointIDs, stresses, strains, Nothing)
                End If
            End If

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies the four isotropic scalars. The getter takes a trailing Nothing that the setter call
    ''' does not, and the result is True only when the read returns 0.
    ''' </summary>
    Private Function TransferMatIsotropicProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim E As Double
        Dim U As Double
        Dim A As Double
        Dim G As Double

        If (myInputModel.PropMaterial.GetMPIsotropic(MyName, _
                        E, U, A, G, Nothing) = 0) Then
            myOutputModel.PropMaterial.SetMPIsotropic(MyName, _
                        E, U, A, G)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' E, U, A and G are preallocated with three entries each before the read, and the same arrays
    ''' go straight to SetMPOrthotropic.
    ''' </summary>
    Private Function TransferMatOrthotropicProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim E(0 To 2) As Double
        Dim U(0 To 2) As Double
        Dim A(0 To 2) As Double
        Dim G(0 To 2) As Double

        If (myInputModel.PropMaterial.GetMPOrthotropic(MyName, _
                        E, U, A, G, Nothing) = 0) Then
            myOutputModel.PropMaterial.SetMPOrthotropic(MyName, _
                        E, U, A, G)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' The anisotropic arrays are sized at 3, 15, 6 and 3 entries before the read and passed
    ''' unchanged to SetMPAnisotropic.
    ''' </summary>
    Private Function TransferMatAnisotropicProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim E(0 To 2) As Double
        Dim U(0 To 14) As Double
        Dim A(0 To 5) As Double
        Dim G(0 To 2) As Double

        If (myInputModel.PropMaterial.GetMPAnisotropic(MyName, _
                        E, U, A, G, Nothing) = 0) Then
            myOutputModel.PropMaterial.SetMPAnisotropic(MyName, _
                        E, U, A, G)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Uniaxial properties need only E, U and Fy, and neither call here carries a trailing
    ''' argument.
    ''' </summary>
    Private Function TransferMatUniaxialProp(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim E As Double
        Dim U As Double
        Dim Fy As Double

        If (myInputModel.PropMaterial.GetMPUniaxial(MyName, _
                        E, U, Fy) = 0) Then
            myOutputModel.PropMaterial.SetMPUniaxial(MyName, _
                        E, U, Fy)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Sets the four availability flags, then makes two passes over the same name list. The first
    ''' pass creates sections whose definition stands alone and copies modifiers for every name. The
    ''' second creates sections that name other sections and copies reinforcement, which needs its
    ''' section to exist already.
    ''' </summary>
    Private Sub TransferFrameSections()
        Dim numberFrameSections As Integer = 0
        ' The list starts as a zero-length array (upper bound -1) and the count at 0, so both
        ' loops run zero times unless GetNameList reports names.
        Dim frameSectionNames(0 To -1) As String
        myInputModel.PropFrame.GetNameList(numberFrameSections, frameSectionNames)
        Dim i As Integer

        'Determine which property is available
        ETABSFrameSectionRadiusAvailable = False
        ETABSFrameSectionMirrorAvailable = False
        SAPFrameSectionRadiusAvailable = False
        SAPFrameSectionMirrorAvailable = False
        ' Input thresholds: at 1.028 or above, the getters with radius and mirror data are both
        ' enabled. From 1.026 up to 1.028 only the mirror-aware ones are; below 1.026 neither is.
        ' Example: ETABSVersion 1.027 gives radius False and mirror True, so
        ' TransferFrameChannelSection calls GetChannel_1.
        If ETABSVersion >= 1.028 Then
            ETABSFrameSectionRadiusAvailable = True
            ETABSFrameSectionMirrorAvailable = True
        Else
            ETABSFrameSectionRadiusAvailable = False
            If ETABSVersion >= 1.026 Then
                ETABSFrameSectionMirrorAvailable = True
            Else
                ETABSFrameSectionMirrorAvailable = False
            End If
        End If
        If SAPVersion >= 1.028 Then
            SAPFrameSectionRadiusAvailable = True
            SAPFrameSectionMirrorAvailable = True
        End If

        Dim frameSectionType As eFramePropType
        ' First pass: creates every section that stands alone, then copies its stiffness
        ' modifiers. Sections of the types not listed here are created in the second pass, and the
        ' auto select, built-up and variable ones get their modifiers there.
        For i = 0 To numberFrameSections - 1
            myInputModel.PropFrame.GetTypeOAPI(frameSectionNames(i), frameSectionType)
            ' No case's Boolean result changes the flow. Exit Select and finishing a case both
            ' fall through to the modifier copy below, which therefore runs for every name,
            ' including types with no case here.
            Select Case frameSectionType
                Case eFramePropType.Angle
                    If Not TransferFrameAngleSection(frameSectionNames(i)) Then Exit Select
                Case eFramePropType.Concrete_L
                    If Not TransferFrameConcreteAngleSection(frameSectionNames(i)) Then Exit Select
                Case eFramePropType.Box
                    If (Not TransferFrameBoxSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.ConcreteBox
                    If (Not TransferFrameConcreteBoxSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.Channel
                    If (Not TransferFrameChannelSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.Circle
                    If (Not TransferFrameCircleSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.DbChannel
                    If (Not TransferFrameDblChannelSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.DblAngle
                    If (Not TransferFrameDblAngleSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.General
                    If (Not TransferFrameGeneralSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.I
                    If (Not TransferFrameISection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.Pipe
                    If (Not TransferFramePipeSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.ConcretePipe
                    If (Not TransferFrameConcretePipeSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.Rectangular
                    If (Not TransferFrameRectangularSection(frameSectionNames(i))) Then Exit Select
                Case eFramePropType.T
                    If Not TransferFrameTSection(frameSectionNames(i)) Then Exit Select
                Case eFramePropType.ConcreteTee
                    TransferFrameConcreteTSection(frameSectionNames(i))
            End Select

            'Transfer the stiffness modifiers
            TransferFrameSectionModifier(frameSectionNames(i))
        Next

        'You have to go through all the frame sections a second time because the built-up and rebar sections
        '     and section designer sections reference the other frame sections.

        For i = 0 To numberFrameSections - 1
            myInputModel.PropFrame.GetTypeOAPI(frameSectionNames(i), frameSectionType)
            Select Case frameSectionType

                Case eFramePropType.Auto
                    If TransferFrameAutoSection(frameSectionNames(i)) Then TransferFrameSectionModifier(frameSectionNames(i))

                Case eFramePropType.BuiltupICoverplate
                    If TransferFrameBuiltupICoverplateSection(frameSectionNames(i)) Then TransferFrameSectionModifier(frameSectionNames(i))

                Case eFramePropType.Variable
                    If TransferFrameVariableSection(frameSectionNames(i)) Then TransferFrameSectionModifier(frameSectionNames(i))

                Case eFramePropType.Rectangular, eFramePropType.Circle
                    ' Both the beam and the column reinforcement reads are tried for each
                    ' rectangular or circular section, and each copies only if its own read
                    ' returns 0. Continue For and the end of the case both lead to the next name.
                    TransferFrameRebarBeamSection(frameSectionNames(i))
                    If TransferFrameRebarColumnSection(frameSectionNames(i)) Then Continue For

                Case eFramePropType.I
                    TransferFrameIAngleRebarSection(frameSectionNames(i))
                    Continue For

                Case eFramePropType.Angle
                    TransferFrameIAngleRebarSection(frameSectionNames(i))
                    Continue For

                Case Else
                    Continue For

            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads the angle with the richest getter the input flags allow and writes it with the richest
    ''' setter the output flags allow. The mirror values GetSteelAngle returns are not passed to the
    ''' output section; TransferLineInsertionPointAssignments reads them again per frame. True means
    ''' the read succeeded, whatever the setter returns.
    ''' </summary>
    Private Function TransferFrameAngleSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add angle section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, r As Double
        Dim mirrorAbout2 As Boolean, mirrorAbout3 As Boolean
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetSteelAngle(MyName, fileName, matProp, t3, t2, _
                    tf, tw, r, mirrorAbout2, mirrorAbout3, color, Notes, guid)
        ElseIf ETABSFrameSectionRadiusAvailable Then
            ret = myInputModel.PropFrame.GetAngle_1(MyName, fileName, matProp, t3, t2, _
                    tf, tw, r, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetAngle(MyName, fileName, matProp, t3, t2, _
                    tf, tw, color, Notes, guid)
        End If
        If (ret = 0) Then
            ' With the output radius flag set, r goes through SetAngle_1; otherwise SetAngle is
            ' used and no radius is written. When GetAngle was the getter, r keeps its default of
            ' 0, and that 0 is what SetAngle_1 receives.
            If SAPFrameSectionRadiusAvailable Then
                ret = myOutputModel.PropFrame.SetAngle_1(MyName, matProp, t3, t2, _
                        tf, tw, r, color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetAngle(MyName, matProp, t3, t2, _
                        tf, tw, color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Reads a concrete L with GetConcreteL when both input flags are set and through the steel
    ''' angle getters otherwise. Whatever the output flags, it is written as a plain angle with
    ''' SetAngle. Only matProp, t3, t2, tFlange, tWeb, color, notes and guid reach the output; t2b,
    ''' notCracked, noRadius and r do not.
    ''' </summary>
    Private Function TransferFrameConcreteAngleSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add angle section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tFlange As Double, tWeb As Double, t2b As Double, r As Double
        Dim notCracked As Boolean, noRadius As Boolean
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetConcreteL(MyName, fileName, matProp, t3, t2, _
                    tFlange, tWeb, t2b, notCracked, noRadius, color, Notes, guid)
        ElseIf ETABSFrameSectionRadiusAvailable Then
            ret = myInputModel.PropFrame.GetAngle_1(MyName, fileName, matProp, t3, t2, _
                    tFlange, tWeb, r, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetAngle(MyName, fileName, matProp, t3, t2, _
                    tFlange, tWeb, color, Notes, guid)
        End If
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetAngle(MyName, matProp, t3, t2, _
                    tFlange, tWeb, color, Notes, guid)
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Box sections depend only on the radius flags: GetTube_1 and SetTube_1 carry r, and GetTube
    ''' and SetTube do not. Example: ETABSVersion 1.030 with SAPVersion 1.020 reads r but writes
    ''' through SetTube, so the radius is not kept.
    ''' </summary>
    Private Function TransferFrameBoxSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add box section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, r As Double
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable Then
            ret = myInputModel.PropFrame.GetTube_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, r, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetTube(MyName, fileName, matProp, t3, t2, _
                tf, tw, color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable Then
                ret = myOutputModel.PropFrame.SetTube_1(MyName, matProp, t3, t2, _
                        tf, tw, r, color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetTube( _
                    MyName, matProp, t3, t2, _
                    tf, tw, color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' A concrete box is read with GetConcreteBox and written to the output as a tube through
    ''' SetTube, without a radius, whatever the version flags.
    ''' </summary>
    Private Function TransferFrameConcreteBoxSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add box section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double
        Dim color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetConcreteBox(MyName, fileName, matProp, t3, t2, _
            tf, tw, color, Notes, guid)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetTube( _
                MyName, matProp, t3, t2, _
                tf, tw, color, Notes, guid)
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Input getter by flags: with both flags GetChannel_2 returns r and the Boolean after it, with
    ''' the mirror flag alone GetChannel_1 returns only that Boolean, and otherwise GetChannel
    ''' returns neither. The output receives r and that Boolean only through SetChannel_2.
    ''' </summary>
    Private Function TransferFrameChannelSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add channel section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, r As Double
        Dim noRadius As Boolean
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetChannel_2(MyName, fileName, matProp, t3, t2, _
                tf, tw, r, noRadius, color, Notes, guid)
        ElseIf ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetChannel_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, noRadius, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetChannel(MyName, fileName, matProp, t3, t2, _
                tf, tw, color, Notes, guid)
        End If
        If (ret = 0) Then
            ' And is used here where the sibling methods use AndAlso; with two Boolean fields both
            ' forms give the same result.
            If SAPFrameSectionRadiusAvailable And SAPFrameSectionMirrorAvailable Then
                ret = myOutputModel.PropFrame.SetChannel_2(MyName, matProp, t3, t2, _
                    tf, tw, r, noRadius, color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetChannel(MyName, matProp, t3, t2, _
                    tf, tw, color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Circle sections carry the single dimension t3 and have no version-dependent variant; the
    ''' second pass later tries reinforcement on the same name.
    ''' </summary>
    Private Function TransferFrameCircleSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add Circle section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double
        Dim color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetCircle(MyName, fileName, matProp, t3, color, Notes, guid)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetCircle(MyName, matProp, t3, color, Notes, guid)
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' As with boxes, only the radius flags matter here; dis is copied in every variant.
    ''' </summary>
    Private Function TransferFrameDblChannelSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add double channel section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, dis As Double, r As Double
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable Then
            ret = myInputModel.PropFrame.GetDblChannel_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, dis, r, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetDblChannel(MyName, fileName, matProp, t3, t2, _
                tf, tw, dis, color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable Then
                ret = myOutputModel.PropFrame.SetDblChannel_1(MyName, matProp, t3, t2, _
                    tf, tw, dis, r, color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetDblChannel(MyName, matProp, t3, t2, _
                    tf, tw, dis, color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same three-way input choice as the channel transfer, through GetDblAngle_2, GetDblAngle_1 or
    ''' GetDblAngle. SetDblAngle_2 is used only when both output flags are set; otherwise r and
    ''' noRadius are not written.
    ''' </summary>
    Private Function TransferFrameDblAngleSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add double angle section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, dis As Double, r As Double
        Dim noRadius As Boolean, color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetDblAngle_2(MyName, fileName, matProp, t3, t2, _
                tf, tw, dis, r, noRadius, color, Notes, guid)
        ElseIf ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetDblAngle_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, dis, noRadius, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetDblAngle(MyName, fileName, matProp, t3, t2, _
                tf, tw, dis, color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable AndAlso SAPFrameSectionMirrorAvailable Then
                ret = myOutputModel.PropFrame.SetDblAngle_2(MyName, matProp, t3, t2, _
                    tf, tw, dis, r, noRadius, color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetDblAngle(MyName, matProp, t3, t2, _
                    tf, tw, dis, color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies all twelve property values from GetGeneral in their read order, along with t3, t2,
    ''' the material, color, notes and guid. FileName is read but not written.
    ''' </summary>
    Private Function TransferFrameGeneralSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add general section
        Dim ret As Integer
        Dim FileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double
        Dim A As Double, As2 As Double, As3 As Double, Torsion As Double, I22 As Double
        Dim I33 As Double, s22 As Double, s33 As Double, z22 As Double, z33 As Double
        Dim r22 As Double, r33 As Double, Color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetGeneral( _
            MyName, FileName, matProp, t3, t2, A, As2, As3, Torsion, I22, I33, s22, s33, z22, z33, r22, r33, Color, Notes, guid)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetGeneral( _
                MyName, matProp, t3, t2, A, As2, As3, Torsion, _
                I22, I33, s22, s33, z22, z33, r22, r33, Color, Notes, guid)
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' t2b and tfb are copied alongside t2 and tf in every variant. The radius flags choose between
    ''' the _1 calls, which add r, and the plain ones.
    ''' </summary>
    Private Function TransferFrameISection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add I section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, t2b As Double, tfb As Double, r As Double
        Dim color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable Then
            ret = myInputModel.PropFrame.GetISection_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, t2b, tfb, r, color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetISection(MyName, fileName, matProp, t3, t2, _
                tf, tw, t2b, tfb, color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable Then
                ret = myOutputModel.PropFrame.SetISection_1( _
                    MyName, matProp, t3, t2, tf, tw, t2b, tfb, r, _
                    color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetISection( _
                    MyName, matProp, t3, t2, tf, tw, t2b, tfb, _
                    color, Notes, guid)
            End If
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Pipe copies t3 and tw and has no version-dependent variant.
    ''' </summary>
    Private Function TransferFramePipeSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add pipe section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, tw As Double
        Dim Color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetPipe(MyName, fileName, matProp, t3, tw, Color, Notes, guid)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetPipe(MyName, matProp, t3, tw, Color, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' A concrete pipe read with GetConcretePipe is written through the same SetPipe call as a
    ''' steel pipe.
    ''' </summary>
    Private Function TransferFrameConcretePipeSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add pipe section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, tw As Double
        Dim Color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetConcretePipe(MyName, fileName, matProp, t3, tw, _
            Color, Notes, guid)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetPipe(MyName, matProp, t3, tw, Color, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Rectangles copy t3 and t2. TransferFrameSections later tries beam and column reinforcement
    ''' on the same name.
    ''' </summary>
    Private Function TransferFrameRectangularSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add rectangular section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double
        Dim Color As Integer
        Dim Notes As String = "", guid As String
        ret = myInputModel.PropFrame.GetRectangle(MyName, fileName, matProp, t3, t2, Color, Notes, guid)
        If (ret = 0) Then

            ret = myOutputModel.PropFrame.SetRectangle(MyName, matProp, t3, t2, Color, Notes, guid)
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' GetTee_1 is used only when both input flags are set, so at an ETABSVersion from 1.026 up to
    ''' 1.028 GetTee runs and r and noRadius keep their defaults of 0 and False. SetTee_1 needs both
    ''' output flags.
    ''' </summary>
    Private Function TransferFrameTSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add tee section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tf As Double, tw As Double, r As Double
        Dim noRadius As Boolean, Color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetTee_1(MyName, fileName, matProp, t3, t2, _
                tf, tw, r, noRadius, Color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetTee(MyName, fileName, matProp, t3, t2, _
                tf, tw, Color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable AndAlso SAPFrameSectionMirrorAvailable Then
                ret = myOutputModel.PropFrame.SetTee_1(MyName, matProp, t3, t2, _
                    tf, tw, r, noRadius, Color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetTee(MyName, matProp, t3, t2, _
                    tf, tw, Color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' The mirror flag alone selects GetConcreteTee, which fills slabWidth and notCracked. SetTee_1
    ''' then receives 0 in the radius slot and notCracked in the Boolean slot that
    ''' TransferFrameTSection fills with noRadius; slabWidth is not written.
    ''' </summary>
    Private Function TransferFrameConcreteTSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Add tee section
        Dim ret As Integer
        Dim fileName As String = "", matProp As String
        Dim t3 As Double, t2 As Double, tFlange As Double, tWeb As Double, slabWidth As Double
        Dim notCracked As Boolean, Color As Integer
        Dim Notes As String = "", guid As String
        If ETABSFrameSectionMirrorAvailable Then
            ret = myInputModel.PropFrame.GetConcreteTee(MyName, fileName, matProp, t3, t2, _
                tFlange, tWeb, slabWidth, notCracked, Color, Notes, guid)
        Else
            ret = myInputModel.PropFrame.GetTee(MyName, fileName, matProp, t3, t2, _
                tFlange, tWeb, Color, Notes, guid)
        End If
        If (ret = 0) Then
            If SAPFrameSectionRadiusAvailable AndAlso SAPFrameSectionMirrorAvailable Then
                ret = myOutputModel.PropFrame.SetTee_1(MyName, matProp, t3, t2, _
                    tFlange, tWeb, 0, notCracked, Color, Notes, guid)
            Else
                ret = myOutputModel.PropFrame.SetTee(MyName, matProp, t3, t2, _
                    tFlange, tWeb, Color, Notes, guid)
            End If
            retVal = True

        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies nine modifier values into an array sized 0 To 8 before the read. It is called for
    ''' every name in the first pass, and again for auto select, built-up and variable types once
    ''' the second pass has created them.
    ''' </summary>
    Private Function TransferFrameSectionModifier(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        Dim ModValue(0 To 8) As Double

        If (myInputModel.PropFrame.GetModifiers(MyName, ModValue) = 0) Then
            myOutputModel.PropFrame.SetModifiers(MyName, ModValue)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' numberItems and sectionNames are written as read, with tCLimit, cLimit and fileName. The
    ''' result is True when GetAutoSelectSteel returns 0.
    ''' </summary>
    Private Function TransferFrameAutoSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim numberItems As Integer
        Dim sectionNames() As String
        Dim tCLimit As String, cLimit As String, fileName As String
        If (myInputModel.PropFrame.GetAutoSelectSteel( _
                    MyName, numberItems, sectionNames, tCLimit, cLimit, fileName) = 0) Then
            myOutputModel.PropFrame.SetAutoSelectSteel(MyName, numberItems, sectionNames, tCLimit, cLimit, fileName)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the thirteen values after the name from GetCoverPlatedI back through SetCoverPlatedI
    ''' in the same order; fy and ssType are Strings in this call.
    ''' </summary>
    Private Function TransferFrameBuiltupICoverplateSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim c3 As String, t3 As Double, t2 As Double, tf As Double, tw As Double, tfb As Double
        Dim fy As String, ffy As Double, fc As Double
        Dim ssType As String, ssHysType As Integer
        Dim notes As String, guid As String
        If (myInputModel.PropFrame.GetCoverPlatedI( _
                    MyName, c3, t3, t2, tf, tw, tfb, fy, ffy, fc, ssType, ssHysType, notes, guid) = 0) Then
            myOutputModel.PropFrame.SetCoverPlatedI( _
                    MyName, c3, t3, t2, tf, tw, tfb, fy, ffy, fc, ssType, ssHysType, notes, guid)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' The parallel arrays startSect, endSect, lengthVar, curveType, evalPoints and equalDist are
    ''' written as read, with evalMethod first. startSect and endSect hold section names, so the
    ''' sections they name must already exist in the output.
    ''' </summary>
    Private Function TransferFrameVariableSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim startSect As String()
        Dim endSect As String()
        Dim lengthVar As Double()
        Dim curveType As Integer()
        Dim evalPoints As Integer(), equalDist As Integer()
        Dim evalMethod As Integer, color As Integer
        Dim notes As String, guid As String
        If (myInputModel.PropFrame.GetNonPrismatic( _
                    MyName, evalMethod, startSect, endSect, lengthVar, curveType, evalPoints, _
                    equalDist, color, notes, guid) = 0) Then
            myOutputModel.PropFrame.SetNonPrismatic( _
                    MyName, evalMethod, startSect, endSect, lengthVar, curveType, evalPoints, _
                    equalDist, color, notes, guid)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies two material names, two cover values and four area values. The target section must
    ''' exist, which the first pass of TransferFrameSections provides before this runs.
    ''' </summary>
    Private Function TransferFrameRebarBeamSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim matRebarLongitudinal As String, matRebarTies As String
        Dim coverTop As Double, coverBottom As Double, topLeftArea As Double
        Dim topRightArea As Double, bottomLeftArea As Double, bottomRightArea As Double
        If (myInputModel.PropFrame.GetRebarBeam( _
                    MyName, matRebarLongitudinal, matRebarTies, coverTop, coverBottom, topLeftArea, _
                    topRightArea, bottomLeftArea, bottomRightArea) = 0) Then
            myOutputModel.PropFrame.SetRebarBeam(MyName, matRebarLongitudinal, matRebarTies, coverTop, coverBottom, topLeftArea, topRightArea, bottomLeftArea, bottomRightArea)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies fourteen reinforcement values after the name, including bar counts, rebarSize and
    ''' tieSize as Strings, tieSpacing and the circular flag. In the second pass, a True or a False
    ''' result leads to the next name alike.
    ''' </summary>
    Private Function TransferFrameRebarColumnSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim matRebarLongitudinal As String, matRebarTies As String
        Dim pattern As Integer, confinement As Integer
        Dim coverToRebarCenter As Double
        Dim numberCBars As Integer, numberR3Bars As Integer, numberR2Bars As Integer
        Dim rebarSize As String, tieSize As String
        Dim tieSpacing As Double
        Dim numberTBars As Integer, numberTBarSets As Integer
        Dim circular As Boolean
        If (myInputModel.PropFrame.GetRebarColumn(MyName, matRebarLongitudinal, matRebarTies, _
                    pattern, confinement, coverToRebarCenter, numberCBars, numberR3Bars, numberR2Bars, _
                    rebarSize, tieSize, tieSpacing, numberTBars, numberTBarSets, circular) = 0) Then
            myOutputModel.PropFrame.SetRebarColumn(MyName, matRebarLongitudinal, matRebarTies, _
                    pattern, confinement, coverToRebarCenter, numberCBars, numberR3Bars, numberR2Bars, _
                    rebarSize, tieSize, tieSpacing, numberTBars, numberTBarSets, circular)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    Private Function TransferFrameIAngleRebarSection(ByVal MyName As String) As Boolean

        'Initialize
        Dim retVal As Boolean = False

        'Get section data and set
        Dim matRebarLongitudinal As String, matRebarTies As String
        Dim coverTop As Double, coverBottom As Double, topLeftArea As Double
        Dim topRightArea As Double, bottomLeftArea As Double, bottomRightArea As Double
        If (myInputModel.PropFrame.GetRebarBeam( _
                    MyName, matRebarLongitudinal, matRebarTies, coverTop, coverBottom, topLeftArea, _
                    topRightArea, bottomLeftArea, bottomRightArea) = 0) Then
            myOutputModel.PropFrame.SetRebarBeam( _
                    MyName, matRebarLongitudinal, matRebarTies, coverTop, coverBottom, topLeftArea, _
                    topRightArea, bottomLeftArea, bottomRightArea)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    Private Sub TransferLinkSupportProperties()

        'Loop through all link and support properties
        Dim numLinkSupportProps As Integer = 0
        Dim linkSupportProps(0 To -1) As String
        myInputModel.PropLink.GetNameList(numLinkSupportProps, linkSupportProps)
        Dim linkSupportType As eLinkPropType
        Dim i As Integer
        For i = 0 To numLinkSupportProps - 1
            myInputModel.PropLink.GetTypeOAPI(linkSupportProps(i), linkSupportType)
            ' Dispatches each link property to a helper by type. Whatever a helper returns, and
            ' for any type without a case, the loop moves to the next name, since nothing follows
            ' the Select in the loop body.
            Select Case linkSupportType
                Case eLinkPropType.Damper
                    If TransferLinkDamperProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Gap
                    If TransferLinkGapProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Hook
                    If TransferLinkHookProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Isolator1
                    If TransferLinkRubberIsolatorProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Isolator2
                    If TransferLinkFrictionIsolatorProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Isolator3
                    If TransferLinkTCFrictionIsolatorProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.Linear
                    If TransferLinkLinearProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.MultilinearElastic
                    If TransferLinkMultilinearElasticProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.MultilinearPlastic
                    If TransferLinkMultilinearPlasticProperties(linkSupportProps(i)) Then Continue For
                Case eLinkPropType.PlasticWen
                    TransferLinkPlasticWenProperties(linkSupportProps(i))
                Case Else
                    Continue For
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Copies the Boolean arrays dof, fixedDOF and directional and the Double arrays ke, ce, k, c
    ''' and ea, six entries each, then dj2, dj3, notes and guid, all in read order.
    ''' </summary>
    Private Function TransferLinkDamperProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim ea(0 To 5) As Double
        Dim dj2 As Double, dj3 As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetDamper(MyName, dof, fixedDOF, directional, _
                            ke, ce, k, c, ea, dj2, dj3, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetDamper(MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, dj2, dj3, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' k is a Boolean array in this call, passed in the first slot after the name, followed by
    ''' directional, activateDOF, four Double arrays and the gapProp and fricCoeff scalars.
    ''' </summary>
    Private Function TransferLinkGapProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim k(0 To 5) As Boolean, directional(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim linct(0 To 5) As Double, loppt(0 To 5) As Double, uoppt(0 To 5) As Double, ulinct(0 To 5) As Double
        Dim gapProp As Double, fricCoeff As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetGap( _
                            MyName, k, directional, activateDOF, linct, loppt, uoppt, ulinct, _
                            gapProp, fricCoeff, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetGap( _
                MyName, k, directional, activateDOF, linct, loppt, uoppt, ulinct, gapProp, fricCoeff, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same argument layout as the gap transfer, with hookProp in place of gapProp.
    ''' </summary>
    Private Function TransferLinkHookProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim k(0 To 5) As Boolean, directional(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim linct(0 To 5) As Double, loppt(0 To 5) As Double, uoppt(0 To 5) As Double, ulinct(0 To 5) As Double
        Dim hookProp As Double, fricCoeff As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetHook( _
                            MyName, k, directional, activateDOF, linct, loppt, uoppt, ulinct, _
                            hookProp, fricCoeff, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetHook( _
                MyName, k, directional, activateDOF, linct, loppt, uoppt, ulinct, hookProp, fricCoeff, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Extends the damper layout with the mb and uy arrays and the um scalar before dj2 and dj3.
    ''' Isolator2 types come here.
    ''' </summary>
    Private Function TransferLinkFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim ea(0 To 5) As Double, mb(0 To 5) As Double
        Dim uy(0 To 5) As Double
        Dim um As Double, dj2 As Double, dj3 As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetFrictionIsolator( _
                            MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, mb, uy, _
                            um, dj2, dj3, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetFrictionIsolator( _
                MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, mb, uy, um, dj2, dj3, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same argument layout as the damper transfer, through GetRubberIsolator and
    ''' SetRubberIsolator; Isolator1 types come here.
    ''' </summary>
    Private Function TransferLinkRubberIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim ea(0 To 5) As Double
        Dim dj2 As Double, dj3 As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetRubberIsolator( _
                            MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, dj2, dj3, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetRubberIsolator( _
                        MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, dj2, dj3, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' The widest layout among the link transfers: thirteen six-entry arrays (three Boolean, ten
    ''' Double), then a_fpTop, r_fpTop, a_fpBot, r_fpBot, weight and dj, all passed back in read
    ''' order. Isolator3 types come here.
    ''' </summary>
    Private Function TransferLinkTCFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim ea(0 To 5) As Double, mb(0 To 5) As Double
        Dim uy(0 To 5) As Double, fastNonlinear(0 To 5) As Double
        Dim um(0 To 5) As Double, g(0 To 5) As Double
        Dim a_fpTop As Double, r_fpTop As Double
        Dim a_fpBot As Double, r_fpBot As Double
        Dim weight As Double, dj As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetTCFrictionIsolator( _
                            MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, mb, uy, fastNonlinear, _
                            um, g, a_fpTop, r_fpTop, a_fpBot, r_fpBot, weight, dj, _
                            Notes, guid) = 0) Then
            myOutputModel.PropLink.SetTCFrictionIsolator( _
                MyName, dof, fixedDOF, directional, ke, ce, k, c, ea, mb, uy, fastNonlinear, _
                um, g, a_fpTop, r_fpTop, a_fpBot, r_fpBot, weight, dj, _
                Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' directional and activateDOF are preallocated with six entries, while k and c are unsized and
    ''' left to GetLinear; m, w, bActive and shape are copied as scalars.
    ''' </summary>
    Private Function TransferLinkLinearProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim directional(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim k() As Double, c() As Double
        Dim m As Double, w As Double
        Dim bActive As Boolean
        Dim shape As Boolean
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetLinear( _
                            MyName, directional, activateDOF, k, c, m, w, bActive, shape, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetLinear( _
                        MyName, directional, activateDOF, k, c, m, w, bActive, shape, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' ke and ce are unsized and left to the getter; jmass and w are copied as scalars.
    ''' </summary>
    Private Function TransferLinkMultilinearElasticProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim directional(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim ke As Double(), ce As Double()
        Dim jmass As Double, w As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetMultiLinearElastic( _
                            MyName, directional, fixedDOF, activateDOF, ke, ce, jmass, w, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetMultiLinearElastic( _
                        MyName, directional, fixedDOF, activateDOF, ke, ce, jmass, w, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Same layout as the elastic transfer, through GetMultiLinearPlastic and
    ''' SetMultiLinearPlastic.
    ''' </summary>
    Private Function TransferLinkMultilinearPlasticProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim directional(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim ke As Double(), ce As Double()
        Dim jmass As Double, w As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetMultiLinearPlastic( _
                            MyName, directional, fixedDOF, activateDOF, ke, ce, jmass, w, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetMultiLinearPlastic( _
                        MyName, directional, fixedDOF, activateDOF, ke, ce, jmass, w, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' k0 is a Boolean array in this call; k2, d0, g, m, fy and ratio are six-entry Double arrays,
    ''' followed by mass and weight.
    ''' </summary>
    Private Function TransferLinkPlasticWenProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim k0(0 To 5) As Boolean, directional(0 To 5) As Boolean, activateDOF(0 To 5) As Boolean
        Dim k2(0 To 5) As Double, d0(0 To 5) As Double, g(0 To 5) As Double
        Dim m(0 To 5) As Double, fy(0 To 5) As Double, ratio(0 To 5) As Double
        Dim mass As Double
        Dim weight As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetPlasticWen( _
                            MyName, k0, directional, activateDOF, k2, d0, g, m, fy, ratio, mass, weight, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetPlasticWen( _
                        MyName, k0, directional, activateDOF, k2, d0, g, m, fy, ratio, mass, weight, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    Private Function TransferLinkTriplePendulumIsolatorProperties(ByVal MyName As String) As Boolean
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double
        Dim k1(0 To 3) As Double, k2(0 To 3) As Double, cn(0 To 3) As Double
        Dim d1(0 To 3) As Double, d2(0 To 3) As Double, mu(0 To 3) As Double
        Dim retVal As Boolean = False

        Return retVal

    End Function

    Private Function TransferLinkHighDampingIsolatorProperties(ByVal MyName As String) As Boolean
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double
        Dim k1(0 To 3) As Double, k2(0 To 3) As Double, cn(0 To 3) As Double
        Dim d1(0 To 3) As Double, d2(0 To 3) As Double, mu(0 To 3) As Double
        Dim retVal As Boolean = False

        Return retVal

    End Function

    ''' <summary>
    ''' The damper layout with an extra g array between c and ea, copied through GetDamperBilinear
    ''' and SetDamperBilinear.
    ''' </summary>
    Private Function TransferLinkDamperBilinearProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim g(0 To 5) As Double, ea(0 To 5) As Double
        Dim dj2 As Double, dj3 As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetDamperBilinear( _
                            MyName, dof, fixedDOF, directional, ke, ce, k, c, g, ea, _
                            dj2, dj3, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetDamperBilinear( _
                        MyName, dof, fixedDOF, directional, ke, ce, k, c, g, ea, dj2, dj3, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Keeps the first seven arrays of the damper layout and adds g, ea, mb and an Integer mode
    ''' array, then um and uy as scalars.
    ''' </summary>
    Private Function TransferLinkDamperFrictionSpringProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data - tranfer as a normal spring directional properties
        Dim dof(0 To 5) As Boolean, fixedDOF(0 To 5) As Boolean, directional(0 To 5) As Boolean
        Dim ke(0 To 5) As Double, ce(0 To 5) As Double, k(0 To 5) As Double, c(0 To 5) As Double
        Dim g(0 To 5) As Double, ea(0 To 5) As Double, mb(0 To 5) As Double
        Dim mode(0 To 5) As Integer
        Dim um As Double, uy As Double
        Dim Notes As String, guid As String
        If (myInputModel.PropLink.GetDamperFrictionSpring( _
                        MyName, dof, fixedDOF, directional, ke, ce, k, c, g, ea, mb, mode, um, uy, Notes, guid) = 0) Then
            myOutputModel.PropLink.SetDamperFrictionSpring( _
                        MyName, dof, fixedDOF, directional, ke, ce, k, c, g, ea, mb, mode, um, uy, Notes, guid)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Each area property goes to TransferAreaShellProperties, whatever type GetTypeOAPI reports
    ''' into areaPropsType.
    ''' </summary>
    Private Sub TransferAreaProperties()

        'Loop through all area properties
        Dim numAreaProps As Integer = 0
        Dim areaProps(0 To -1) As String
        myInputModel.PropArea.GetNameList(numAreaProps, areaProps)
        Dim areaPropsType As Integer
        Dim i As Integer
        For i = 0 To numAreaProps - 1
            myInputModel.PropArea.GetTypeOAPI(areaProps(i), areaPropsType)
            TransferAreaShellProperties(areaProps(i))
        Next

    End Sub

    ''' <summary>
    ''' Reads the property both as a slab and as a wall into shared variables and maps the shell
    ''' type to a code from 1 to 6. If either read succeeded it writes a shell, and for a layered
    ''' shell it also copies the layers.
    ''' </summary>
    Private Function TransferAreaShellProperties(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim slType As eSlabType, wlType As eWallPropType, sType As eShellType
        Dim sTypeSimple As Integer, MatProp As String, thickness As Double, bend As Double = 0.0
        Dim include As Boolean = False
        Dim colorShell As Integer, notesShell As String, guidShell As String
        Dim slab As Integer, wall As Integer

        'Load the output area object
        slab = myInputModel.PropArea.GetSlab(MyName, slType, sType, MatProp, thickness, colorShell, notesShell, guidShell)
        ' GetWall runs after GetSlab and writes into the same sType, MatProp, thickness, color,
        ' notes and guid variables. Where both calls write them, the wall read's values are the
        ' ones used.
        wall = myInputModel.PropArea.GetWall(MyName, wlType, sType, MatProp, thickness, colorShell, notesShell, guidShell)
        ' The enum maps to ShellThin 1, ShellThick 2, PlateThin 3, PlateThick 4, Membrane 5 and
        ' Layered 6; any other sType leaves sTypeSimple at its default of 0.
        Select Case sType
            Case eShellType.ShellThin
                sTypeSimple = 1
            Case eShellType.ShellThick
                sTypeSimple = 2
            Case eShellType.PlateThin
                sTypeSimple = 3
            Case eShellType.PlateThick
                sTypeSimple = 4
            Case eShellType.Membrane
                sTypeSimple = 5
            Case eShellType.Layered
                sTypeSimple = 6
        End Select

        ' Or evaluates both operands, and one read returning 0 is enough. Example: a slab property
        ' gives slab = 0, so the shell is written even if the wall read returns an error.
        If (slab = 0 Or wall = 0) Then

            ' include is False, bend (0) fills the slot after the material, and thickness is
            ' passed twice, so both thickness slots get the same value.
            myOutputModel.PropArea.SetShell_1(MyName, sTypeSimple, include, MatProp, bend, thickness, thickness, _
                colorShell, notesShell, guidShell)

            'Transfer layer details if it is a layered shell
            If (sTypeSimple = 6) Then
                Dim numberLayers As Integer
                Dim layerName() As String
                Dim dist() As Double, thickness1() As Double
                Dim myType() As Integer, numIntegrationPoints() As Integer
                Dim matName1() As String, materialAngle1() As Double
                Dim s11Type() As Integer, s22Type() As Integer, s12Type() As Integer

                ' The arrays layerName, dist, thickness1, myType, numIntegrationPoints, matName1,
                ' materialAngle1 and the three s-type arrays are left unsized for the getter and
                ' go to SetShellLayer_1 as read.
                myInputModel.PropArea.GetShellLayer_1(MyName, numberLayers, layerName, _
                    dist, thickness1, myType, numIntegrationPoints, matName1, materialAngle1, s11Type, _
                    s22Type, s12Type)

                myOutputModel.PropArea.SetShellLayer_1(MyName, numberLayers, layerName, _
                    dist, thickness1, myType, numIntegrationPoints, matName1, materialAngle1, s11Type, _
                    s22Type, s12Type)

            End If

            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Creates one output pattern per input pattern with the same name and type. The self-weight
    ''' multiplier is copied when it can be read and is 0 otherwise; a pattern whose type cannot be
    ''' read is not created. True is passed as the last argument of Add.
    ''' </summary>
    Private Sub TransferLoadPatterns()

        'Loop through all load patterns
        Dim numLoadPatterns As Integer
        Dim loadPatterns() As String
        myInputModel.LoadPatterns.GetNameList(numLoadPatterns, loadPatterns)
        Dim i As Integer
        Dim LpType As eLoadPatternType
        Dim sw As Double
        For i = 0 To numLoadPatterns - 1
            Dim ret1 = myInputModel.LoadPatterns.GetLoadType(loadPatterns(i), LpType)
            ' Both reads run before either result is tested. Example: GetLoadType returning 0 and
            ' GetSelfWTMultiplier returning 1 adds the pattern with multiplier 0, while a non-zero
            ' GetLoadType skips it whatever the multiplier read gave.
            Dim ret = myInputModel.LoadPatterns.GetSelfWTMultiplier(loadPatterns(i), sw)
            If (ret1 = 0) Then
                If (ret = 0) Then
                    myOutputModel.LoadPatterns.Add(loadPatterns(i), LpType, sw, True)
                Else
                    myOutputModel.LoadPatterns.Add(loadPatterns(i), LpType, 0, True)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Points are created first because TransferLine and TransferLink add by point names and
    ''' TransferArea by a list of point names. numObjects and objNames are reused for each kind, and
    ''' each GetNameList call refills them.
    ''' </summary>
    Private Sub TransferObjects()

        'Loop through all the points
        Dim i As Integer, numObjects As Integer, objNames() As String
        myInputModel.PointObj.GetNameList(numObjects, objNames)
        For i = 0 To numObjects - 1
            TransferPoint(objNames(i))
        Next

        'Loop through all the lines
        myInputModel.FrameObj.GetNameList(numObjects, objNames)
        For i = 0 To numObjects - 1
            TransferLine(objNames(i))
        Next

        'Loop through all the links
        myInputModel.LinkObj.GetNameList(numObjects, objNames)
        For i = 0 To numObjects - 1
            TransferLink(objNames(i))
        Next

        'Loop through all the areas
        myInputModel.AreaObj.GetNameList(numObjects, objNames)
        For i = 0 To numObjects - 1
            TransferArea(objNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Adds a point at the input's coordinates and asks for MyName as its name; pointName receives
    ''' the name actually assigned. Returns True once the coordinate read succeeds, even if
    ''' AddCartesian then fails.
    ''' </summary>
    Private Function TransferPoint(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get coordinates
        Dim pointName As String
        Dim x As Double, y As Double, z As Double
        Dim ret As Integer = myInputModel.PointObj.GetCoordCartesian(MyName, x, y, z)

        If (ret = 0) Then
            ' MyName is the requested name; the add fills pointName, and the block below compares
            ' the two.
            ret = myOutputModel.PointObj.AddCartesian(x, y, z, pointName, MyName)
            retVal = True
        End If

        'Check for renaming; throw error to notify users
        If (ret = 0) Then
            ' ret holds the AddCartesian result here, so the comparison runs only after a
            ' successful add. A mismatch under globalUtil.StrCompX shows a message box for that
            ' point at once, while frame and link renames go into errorString.
            If (Not (globalUtil.StrCompX(pointName, MyName))) Then
                MsgBox("A point name was changed!")
            End If
        End If

        Return retVal
    End Function

    ''' <summary>
    ''' Adds a frame between the same two point names, with the input's section name when GetSection
    ''' succeeds and an empty section name otherwise. The points must already exist in the output
    ''' under the input's names.
    ''' </summary>
    Private Function TransferLine(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic line object data
        Dim property1 As String = ""
        Dim property2 As String = ""
        Dim ret As Integer
        Dim retSection As Integer = -1

        Dim point1 As String = "", point2 As String = ""
        Dim LineName As String
        ret = myInputModel.FrameObj.GetPoints(MyName, point1, point2)
        retSection = myInputModel.FrameObj.GetSection(MyName, property1, property2)
        If (ret = 0) Then
            If (retSection = 0) Then
                ' Only property1 names the section; the second value from GetSection is not used.
                myOutputModel.FrameObj.AddByPoint(point1, point2, LineName, property1, MyName)
            Else
                myOutputModel.FrameObj.AddByPoint(point1, point2, LineName, "", MyName)
            End If
            'Check for renaming; throw error to notify users
            If (Not (globalUtil.StrCompX(LineName, MyName))) Then
                ' Example: frame F12 that the output names 5 appends Frame F12 has been renamed to
                ' 5, a space and a line break to errorString.
                Dim temp As String = "Frame " & MyName & " has been renamed to " & LineName & " " & System.Environment.NewLine
                errorString += temp
            End If
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Adds a link between the input's two point names with property1 as its property, requesting
    ''' MyName as the name. Renames are appended to errorString in the same way as frames.
    ''' </summary>
    Private Function TransferLink(ByVal MyName As String) As Boolean

        Dim retVal = False

        'Get basic link object data
        Dim property1 As String
        Dim retProperty As Integer = -1

        Dim point1 As String = "", point2 As String = ""
        Dim ret As Integer = myInputModel.LinkObj.GetPoints(MyName, point1, point2)
        retProperty = myInputModel.LinkObj.GetProperty(MyName, property1)
        Dim LinkName As String
        ' Computed before the ret test from whatever GetPoints placed in point1 and point2.
        ' Example: point1 = point2 = 7 gives True, and points 7 and 8 give False; the value is
        ' passed to AddByPoint.
        Dim isAutoPoint As Boolean = globalUtil.StrCompX(point1, point2)
        If (ret = 0) Then
            If (retProperty = 0) Then
                myOutputModel.LinkObj.AddByPoint(point1, point2, LinkName, isAutoPoint, property1, MyName)
            Else
                myOutputModel.LinkObj.AddByPoint(point1, point2, LinkName, isAutoPoint, property1, MyName)
            End If
            'Check for renaming; throw error to notify users
            If (Not (globalUtil.StrCompX(LinkName, MyName))) Then
                Dim temp As String = "Link " & MyName & " has been renamed to " & LinkName & " " & System.Environment.NewLine
                errorString += temp

            End If
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Adds an area through the input's point list with the property Default. The real property is
    ''' assigned later by TransferAreaSectionPropertyAssignments, after all objects exist. name
    ''' receives the assigned name and, unlike points, frames and links, is not compared with
    ''' MyName.
    ''' </summary>
    Private Function TransferArea(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic area object data
        Dim numberPoints As Integer
        Dim point() As String
        Dim name As String
        Dim [property] As String = "Default"
        If (myInputModel.AreaObj.GetPoints(MyName, numberPoints, point) = 0) Then

            'Load the output area object
            myOutputModel.AreaObj.AddByPoint(numberPoints, point, name, [property], MyName)
            retVal = True

        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' For each object kind, the non-load assignments run before that kind's loads; links receive
    ''' only local axes.
    ''' </summary>
    Private Sub TransferAssignments()

        TransferPointAssignments()
        TransferPointLoadAssignments()
        TransferLineAssignments()
        TransferLineLoadAssignments()
        TransferLinkAssignments()
        TransferAreaAssignments()
        TransferAreaLoadAssignments()

    End Sub

    ''' <summary>
    ''' Six per-point transfers run for every input point; each one tests its own read, so a failure
    ''' in one does not stop the others.
    ''' </summary>
    Private Sub TransferPointAssignments()

        'Loop through all points and transfer to the output file
        Dim numberPoints As Integer
        Dim pointNames() As String
        myInputModel.PointObj.GetNameList(numberPoints, pointNames)
        Dim i As Integer

        For i = 0 To numberPoints - 1
            TransferPointMassAssignments(pointNames(i))
            TransferPointPanelZoneAssignments(pointNames(i))
            TransferPointRestraintAssignments(pointNames(i))
            TransferPointSelectedAssignments(pointNames(i))
            TransferPointSpecialAssignments(pointNames(i))
            TransferPointSpringCoupledAssignments(pointNames(i))
        Next

    End Sub

    ''' <summary>
    ''' dmass is left unsized for GetMass to fill, and SetMass receives it with eItemType.Objects
    ''' and True.
    ''' </summary>
    Private Function TransferPointMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Transfer the point mass
        Dim dmass() As Double
        If (myInputModel.PointObj.GetMass(MyName, dmass) = 0) Then
            myOutputModel.PointObj.SetMass(MyName, dmass, eItemType.Objects, True)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies panel zone data using the types declared here, with t3t and t2b as Integer, for both
    ''' calls; only the write takes eItemType.Objects.
    ''' </summary>
    Private Function TransferPointPanelZoneAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic point object data
        Dim connectivity As Integer
        Dim t2 As Double, t3 As Double, t2t As Double
        Dim MatProp = ""
        Dim t3t As Integer, t2b As Integer
        Dim t3b As Double
        If (myInputModel.PointObj.GetPanelZone(MyName, connectivity, t2, t3, t2t, MatProp, t3t, t2b, t3b) = 0) Then
            myOutputModel.PointObj.SetPanelZone(MyName, connectivity, t2, t3, t2t, MatProp, t3t, t2b, t3b, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' value is left unsized for GetRestraint to fill and is passed on as read.
    ''' </summary>
    Private Function TransferPointRestraintAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic point object data
        Dim value() As Boolean
        If (myInputModel.PointObj.GetRestraint(MyName, value) = 0) Then
            myOutputModel.PointObj.SetRestraint(MyName, value, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the selection state, so points selected in the input are selected in the output.
    ''' </summary>
    Private Function TransferPointSelectedAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Transfer the point selection state
        Dim selected As Boolean
        If (myInputModel.PointObj.GetSelected(MyName, selected) = 0) Then
            myOutputModel.PointObj.SetSelected(MyName, selected, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the special-point flag for the point.
    ''' </summary>
    Private Function TransferPointSpecialAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Transfer the point object special assignment data
        Dim value As Boolean
        If (myInputModel.PointObj.GetSpecialPoint(MyName, value) = 0) Then
            myOutputModel.PointObj.SetSpecialPoint(MyName, value, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' IsSpringCoupled decides which pair runs: coupled points copy through GetSpringCoupled and
    ''' SetSpringCoupled, and others through GetSpring and SetSpring. Returns True once
    ''' IsSpringCoupled returns 0, whatever the inner read gives.
    ''' </summary>
    Private Function TransferPointSpringCoupledAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic point object data
        Dim hasSpring As Boolean
        Dim stiffness() As Double

        If (myInputModel.PointObj.IsSpringCoupled(MyName, hasSpring) = 0) Then
            If (hasSpring) Then

                If (myInputModel.PointObj.GetSpringCoupled(MyName, stiffness) = 0) Then
                    myOutputModel.PointObj.SetSpringCoupled(MyName, stiffness, eItemType.Objects, True)
                End If

            Else

                If (myInputModel.PointObj.GetSpring(MyName, stiffness) = 0) Then
                    myOutputModel.PointObj.SetSpring(MyName, stiffness, eItemType.Objects, True)
                End If

            End If
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies displacement loads and then force loads for every point.
    ''' </summary>
    Private Sub TransferPointLoadAssignments()

        'Loop through all points and transfer to the output file
        Dim numberPoints As Integer
        Dim pointNames() As String
        myInputModel.PointObj.GetNameList(numberPoints, pointNames)
        Dim i As Integer

        For i = 0 To numberPoints - 1
            TransferPointLoadDisplAssignments(pointNames(i))
            TransferPointLoadForceAssignments(pointNames(i))
        Next

    End Sub

    ''' <summary>
    ''' GetLoadDispl returns parallel arrays of numberItems entries, one per load item on the point.
    ''' Each item is rebuilt into a six-entry val from val1 to val6 and written under its own
    ''' pattern and coordinate system.
    ''' </summary>
    Private Function TransferPointLoadDisplAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic point object load data
        Dim numberItems As Integer
        Dim pointName() As String, loadPat() As String, lcStep() As Integer
        Dim coordSys() As String
        Dim val1() As Double, val2() As Double, val3() As Double, val4() As Double, val5() As Double, val6() As Double
        If (myInputModel.PointObj.GetLoadDispl(MyName, numberItems, pointName, loadPat, lcStep, _
                    coordSys, val1, val2, val3, val4, val5, val6, eItemType.Objects) = 0) Then

            'Load the output point load
            For i = 0 To numberItems - 1
                Dim val(0 To 5) As Double
                val(0) = val1(i)
                val(1) = val2(i)
                val(2) = val3(i)
                val(3) = val4(i)
                val(4) = val5(i)
                val(5) = val6(i)
                ' False in the replace slot keeps earlier items. Example: with items for patterns
                ' DEAD and LIVE, the second call adds its load instead of clearing the first.
                myOutputModel.PointObj.SetLoadDispl( _
                    MyName, loadPat(i), val, False, _
                    coordSys(i), eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Force loads go through the same item-by-item rebuild as displacement loads, written with
    ''' SetLoadForce.
    ''' </summary>
    Private Function TransferPointLoadForceAssignments(ByVal MyName As String) As Boolean
        Dim retVal = False

        'Get basic point object load data
        Dim numberItems As Integer
        Dim pointName() As String, loadPat() As String, lcStep() As Integer
        Dim coordSys() As String
        Dim val1() As Double, val2() As Double, val3() As Double, val4() As Double, val5() As Double, val6() As Double
        If (myInputModel.PointObj.GetLoadForce(MyName, numberItems, pointName, loadPat, lcStep, _
                    coordSys, val1, val2, val3, val4, val5, val6, eItemType.Objects) = 0) Then

            'Load the output point load
            For i = 0 To numberItems - 1
                Dim val(0 To 5) As Double
                val(0) = val1(i)
                val(1) = val2(i)
                val(2) = val3(i)
                val(3) = val4(i)
                val(4) = val5(i)
                val(5) = val6(i)
                myOutputModel.PointObj.SetLoadForce( _
                    MyName, loadPat(i), val, False, _
                    coordSys(i), eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Ten per-frame transfers run for every input frame, each reading from and writing to the
    ''' frame by the input's name.
    ''' </summary>
    Private Sub TransferLineAssignments()

        'Loop through all lines and transfer to the output file
        Dim numberLines As Integer
        Dim lineNames() As String
        myInputModel.FrameObj.GetNameList(numberLines, lineNames)
        Dim i As Integer

        For i = 0 To numberLines - 1
            TransferLineModifierAssignments(lineNames(i))
            TransferLineReleasesAssignments(lineNames(i))
            TransferLineEndLengthOffsetAssignments(lineNames(i))
            TransferLineInsertionPointAssignments(lineNames(i))
            TransferLineOutputStationsAssignments(lineNames(i))
            TransferLineLocalAxesAssignments(lineNames(i))
            TransferLineTCLimitsAssignments(lineNames(i))
            TransferLineSpringAssignments(lineNames(i))
            TransferLineMassAssignments(lineNames(i))
            TransferLineMaterialOverwriteAssignments(lineNames(i))
        Next

    End Sub

    ''' <summary>
    ''' modifiers is sized 0 To 7 (eight entries) before GetModifiers and is written with
    ''' eItemType.Objects.
    ''' </summary>
    Private Function TransferLineModifierAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim modifiers(7) As Double
        If (myInputModel.FrameObj.GetModifiers(MyName, modifiers) = 0) Then
            myOutputModel.FrameObj.SetModifiers(MyName, modifiers, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies four six-entry arrays of release flags and values for the frame's two ends, as read.
    ''' </summary>
    Private Function TransferLineReleasesAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim start1(5) As Boolean, end1(5) As Boolean
        Dim startValue(5) As Double, endValue(5) As Double
        If (myInputModel.FrameObj.GetReleases(MyName, start1, end1, startValue, endValue) = 0) Then
            myOutputModel.FrameObj.SetReleases(MyName, start1, end1, startValue, endValue, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the auto flag, both lengths and rz as read.
    ''' </summary>
    Private Function TransferLineEndLengthOffsetAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim auto As Boolean
        Dim length1 As Double, length2 As Double, rz As Double
        If (myInputModel.FrameObj.GetEndLengthOffset(MyName, auto, length1, length2, rz) = 0) Then
            myOutputModel.FrameObj.SetEndLengthOffset(MyName, auto, length1, length2, rz, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies a frame's insertion point with its section's mirror settings folded in. It reads the
    ''' frame's cardinal point and mirror flags, then the section type and, for six types, the
    ''' section's own mirror flags. The output flags are the exclusive-or of frame and section
    ''' flags, and the cardinal point is remapped by the section flags.
    ''' </summary>
    Private Function TransferLineInsertionPointAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the insertion point data of the line object
        Dim ret1 As Integer
        Dim cardinalPoint As Integer, cardinalPoint1 As Integer
        Dim MirrorAboutAxis2 As Boolean, MirrorAboutAxis3 As Boolean
        Dim SectionMirror2 As Boolean, SectionMirror3 As Boolean
        Dim StiffTransform As Boolean
        Dim PlanOffset() As Double = New Double(2) {}
        Dim ProfileOffset() As Double = New Double(2) {}
        Dim CSys As String

        ' ret1 is overwritten by each call below, so the test before writing reflects only the
        ' last call made. That is the section getter for the six handled types when the flags
        ' allow it, and GetTypeOAPI otherwise.
        ret1 = myInputModel.FrameObj.GetInsertionPoint_1(MyName, cardinalPoint, _
                                                MirrorAboutAxis2, MirrorAboutAxis3, StiffTransform, _
                                                PlanOffset, ProfileOffset, CSys)

        Dim name As String, Section As String

        ' name receives the frame's section name, which GetTypeOAPI and the section getters use;
        ' Section receives the second value and is not used.
        ret1 = myInputModel.FrameObj.GetSection(MyName, name, Section)

        Dim myFrameSectionType As eFramePropType
        ret1 = myInputModel.PropFrame.GetTypeOAPI(name, myFrameSectionType)

        ' Both combined flags start False and stay False for section types with no case below.
        ' SectionMirror2 and SectionMirror3 likewise keep their default of False when no section
        ' getter runs.
        Dim ETABSFrameSectionMirror2 As Boolean = False
        Dim ETABSFrameSectionMirror3 As Boolean = False
        Dim fileName As String
        Dim matProp As String
        Dim T3 As Double
        Dim T2 As Double
        Dim TF As Double
        Dim TW As Double
        Dim t2b As Double
        Dim Dis As Double
        Dim R As Double
        Dim Color As Integer
        Dim Notes As String
        Dim GUID As String

        Select Case myFrameSectionType

            Case eFramePropType.Angle

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ' In GetSteelAngle the two Booleans after R are read as SectionMirror2 and
                    ' SectionMirror3; TransferFrameAngleSection reads the same slots as
                    ' mirrorAbout2 and mirrorAbout3.
                    ret1 = myInputModel.PropFrame.GetSteelAngle(name, fileName, matProp, T3, T2, _
                        TF, TW, R, SectionMirror2, SectionMirror3, Color, Notes, GUID)
                End If

                ' Exclusive-or of the frame and section flags. Example: MirrorAboutAxis2 True with
                ' SectionMirror2 True gives False, True with False gives True, and False with
                ' False gives False.
                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.Concrete_L

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ' GetConcreteL's two Booleans after t2b are read here as section mirror flags;
                    ' TransferFrameConcreteAngleSection reads those slots as notCracked and
                    ' noRadius.
                    ret1 = myInputModel.PropFrame.GetConcreteL(name, fileName, matProp, T3, T2, _
                        TF, TW, t2b, SectionMirror2, SectionMirror3, Color, Notes, GUID)
                End If

                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.Channel

                If ETABSFrameSectionMirrorAvailable Then
                    ' Channels use only axis 2. The Boolean from GetChannel_1 is read as
                    ' SectionMirror2, the slot TransferFrameChannelSection calls noRadius, and
                    ' ETABSFrameSectionMirror3 stays False.
                    ret1 = myInputModel.PropFrame.GetChannel_1(name, fileName, matProp, T3, T2, _
                        TF, TW, SectionMirror2, Color, Notes, GUID)
                End If

                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

            Case eFramePropType.DblAngle

                If ETABSFrameSectionMirrorAvailable Then
                    ' Double angles and both tee types use only axis 3. For GetDblAngle_1, the
                    ' Boolean after Dis is read as SectionMirror3.
                    ret1 = myInputModel.PropFrame.GetDblAngle_1(name, fileName, matProp, T3, T2, _
                        TF, TW, Dis, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.T

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ' GetTee_1's Boolean after R is read as SectionMirror3, the slot that
                    ' TransferFrameTSection names noRadius.
                    ret1 = myInputModel.PropFrame.GetTee_1(name, fileName, matProp, T3, T2, _
                        TF, TW, R, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.ConcreteTee

                If ETABSFrameSectionMirrorAvailable Then
                    ' GetConcreteTee's Boolean after t2b is read as SectionMirror3, the slot
                    ' TransferFrameConcreteTSection names notCracked; t2b receives what that
                    ' method calls slabWidth.
                    ret1 = myInputModel.PropFrame.GetConcreteTee(name, fileName, matProp, T3, T2, _
                        TF, TW, t2b, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

        End Select

        If ret1 = 0 Then

            'Map the cardinal point for mirrored sections
            cardinalPoint1 = cardinalPoint
            ' An axis 2 section mirror swaps 1 with 3, 4 with 6 and 7 with 9. An axis 3 mirror
            ' swaps 1 with 7, 2 with 8 and 3 with 9. Both together swap 1 with 9 and 3 with 7, and
            ' 2, 4, 6 and 8 get their single-axis swaps. Points 5, 10, 11 and unlisted values stay
            ' as read. Example: cardinalPoint 7 with only SectionMirror2 True becomes 9.
            Select Case cardinalPoint
                Case 1
                    If SectionMirror2 Then
                        If SectionMirror3 Then
                            cardinalPoint1 = 9
                        Else
                            cardinalPoint1 = 3
                        End If
                    ElseIf SectionMirror3 Then
                        cardinalPoint1 = 7
                    End If
                Case 2
                    If SectionMirror3 Then
                        cardinalPoint1 = 8
                    End If
                Case 3
                    If SectionMirror2 Then
                        If SectionMirror3 Then
                            cardinalPoint1 = 7
                        Else
                            cardinalPoint1 = 1
                        End If
                    ElseIf SectionMirror3 Then
                        cardinalPoint1 = 9
                    End If
                Case 4
                    If SectionMirror2 Then
                        cardinalPoint1 = 6
                    End If
                Case 6
                    If SectionMirror2 Then
                        cardinalPoint1 = 4
                    End If
                Case 7
                    If SectionMirror2 Then
                        If SectionMirror3 Then
                            cardinalPoint1 = 3
                        Else
                            cardinalPoint1 = 9
                        End If
                    ElseIf SectionMirror3 Then
                        cardinalPoint1 = 1
                    End If
                Case 8
                    If SectionMirror3 Then
                        cardinalPoint1 = 2
                    End If
                Case 9
                    If SectionMirror2 Then
                        If SectionMirror3 Then
                            cardinalPoint1 = 1
                        Else
                            cardinalPoint1 = 7
                        End If
                    ElseIf SectionMirror3 Then
                        cardinalPoint1 = 3
                    End If
                Case 10
                Case 11
            End Select

            ' The output receives the combined mirror flags and the remapped cardinal point, with
            ' the frame's stiffness transform, offsets and coordinate system as read.
            ret1 = myOutputModel.FrameObj.SetInsertionPoint_1(MyName, cardinalPoint1, _
                                     ETABSFrameSectionMirror2, ETABSFrameSectionMirror3, StiffTransform, _
                                     PlanOffset, ProfileOffset, CSys, eItemType.Objects)

            retVal = True

        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the station settings as read; spacingMax is declared Boolean for both calls.
    ''' </summary>
    Private Function TransferLineOutputStationsAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim stationMaxType As Integer, stationMax As Double, numberIntermediateStations As Integer
        Dim specifyStationSpacing As Boolean, spacingMax As Boolean
        If (myInputModel.FrameObj.GetOutputStations(MyName, stationMaxType, stationMax, _
                    numberIntermediateStations, specifyStationSpacing, spacingMax) = 0) Then

            myOutputModel.FrameObj.SetOutputStations(MyName, stationMaxType, stationMax, _
                numberIntermediateStations, specifyStationSpacing, spacingMax, eItemType.Objects)
            retVal = True

        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies only the rotation angle; xDefined is read, but SetLocalAxes takes no such argument
    ''' here.
    ''' </summary>
    Private Function TransferLineLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim xDefined As Boolean
        Dim rotationAngle As Double
        If (myInputModel.FrameObj.GetLocalAxes(MyName, rotationAngle, xDefined) = 0) Then
            myOutputModel.FrameObj.SetLocalAxes(MyName, rotationAngle, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the compression and tension limit flags with their values, in that order.
    ''' </summary>
    Private Function TransferLineTCLimitsAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim limitComp As Boolean, limitTens As Boolean
        Dim limitCompValue As Double, limitTensValue As Double
        If (myInputModel.FrameObj.GetTCLimits(MyName, limitComp, limitCompValue, limitTens, limitTensValue) = 0) Then
            myOutputModel.FrameObj.SetTCLimits(MyName, limitComp, limitCompValue, limitTens, limitTensValue, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Reads the frame's line spring property name, then that property's values. It writes three
    ''' springs to the frame, along local unit directions, with s1, s2 and s3 as their values. The
    ''' three calls differ only in value, third argument and direction.
    ''' </summary>
    Private Function TransferLineSpringAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim springName As String = ""
        Dim s1 As Double, s2 As Double, s3 As Double, s22 As Double

        Dim n As Integer
        Dim rowIndex As Integer
        Dim r3 As Integer
        Dim SM1 As Integer

        Dim name As String = ""
        Dim dof As Integer, stiffness As Integer
        Dim damping As Double = 0

        ' dir1, dir2 and dir3 are the unit vectors (1,0,0), (0,1,0) and (0,0,1), each passed with
        ' the coordinate system Local.
        Dim dir1(0 To 2) As Double
        dir1(0) = 1
        dir1(1) = 0
        dir1(2) = 0
        Dim dir2(0 To 2) As Double
        dir2(0) = 0
        dir2(1) = 1
        dir2(2) = 0
        Dim dir3(0 To 2) As Double
        dir3(0) = 0
        dir3(1) = 0
        dir3(2) = 1

        Dim s22Mask As Integer
        Dim spc As String = ""
        Dim Minv As String = ""

        ' springName, filled here, selects the property that GetLineSpringProp reads next.
        myInputModel.FrameObj.GetSpringAssignment(MyName, springName)

        Dim ret As Integer = myInputModel.PropLineSpring.GetLineSpringProp(springName, s1, s2, s3, s22, _
                        rowIndex, r3, s22Mask, spc, Minv)

        ' Fixed for all three calls: SM1 = 1 in the second argument and dof = 3, with stiffness,
        ' damping and unitForce at 0 and name empty.
        n = 0
        SM1 = 1
        dof = 3

        Dim unitForce As Double = 0
        If (ret = 0) Then

            ' Third argument per call: n + 1 = 1 for the first call, then rowIndex + 1 and r3 + 1
            ' from GetLineSpringProp. Example: rowIndex 0 and r3 2 give 1 and 3.
            myOutputModel.FrameObj.SetSpring(MyName, SM1, s1, n + 1, name, dof, stiffness, _
                damping, dir1, unitForce, False, "Local", eItemType.Objects)

            myOutputModel.FrameObj.SetSpring(MyName, SM1, s2, rowIndex + 1, name, dof, stiffness, _
                damping, dir2, unitForce, False, "Local", eItemType.Objects)

            myOutputModel.FrameObj.SetSpring(MyName, SM1, s3, r3 + 1, name, dof, stiffness, _
                damping, dir3, unitForce, False, "Local", eItemType.Objects)

            retVal = True

        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the frame mass and writes it with False and eItemType.Objects.
    ''' </summary>
    Private Function TransferLineMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim mass As Double
        If (myInputModel.FrameObj.GetMass(MyName, mass) = 0) Then
            myOutputModel.FrameObj.SetMass(MyName, mass, False, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Copies the material overwrite name; propName starts empty.
    ''' </summary>
    Private Function TransferLineMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object data
        Dim propName As String = ""
        If (myInputModel.FrameObj.GetMaterialOverwrite(MyName, propName) = 0) Then
            myOutputModel.FrameObj.SetMaterialOverwrite(MyName, propName, eItemType.Objects)
            retVal = True
        End If

        Return retVal

    End Function

    ''' <summary>
    ''' Copies distributed, point and temperature loads for every frame.
    ''' </summary>
    Private Sub TransferLineLoadAssignments()

        'Loop through all lines and transfer to the output file
        Dim numberLines As Integer
        Dim lineNames() As String
        myInputModel.FrameObj.GetNameList(numberLines, lineNames)
        Dim i As Integer

        For i = 0 To numberLines - 1
            TransferLineLoadDistributedAssignments(lineNames(i))
            TransferLineLoadPointAssignments(lineNames(i))
            TransferLineLoadTemperatureAssignments(lineNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Each distributed item is written with its absolute distances dist1 and dist2 and the
    ''' relative flag False, so the relDist arrays read alongside are not used. Replace is False, so
    ''' items accumulate. And evaluates both sides, and a successful read with zero items returns
    ''' False.
    ''' </summary>
    Private Function TransferLineLoadDistributedAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object load data
        Dim numberItems As Integer
        Dim frameName() As String
        Dim loadPat() As String
        Dim loadType() As Integer
        Dim coordSys() As String
        Dim direction() As Integer
        Dim relDist1() As Double
        Dim relDist2() As Double
        Dim dist1() As Double, dist2() As Double
        Dim val1() As Double, val2() As Double

        If (myInputModel.FrameObj.GetLoadDistributed(MyName, numberItems, _
                    frameName, loadPat, loadType, coordSys, direction, relDist1, relDist2, _
                    dist1, dist2, val1, val2, eItemType.Objects) = 0 And numberItems > 0) Then

            'Load the output line load
            For i = 0 To numberItems - 1
                myOutputModel.FrameObj.SetLoadDistributed( _
                    MyName, loadPat(i), loadType(i), direction(i), dist1(i), dist2(i), _
                    val1(i), val2(i), coordSys(i), False, False, eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Frame point loads use the absolute distance dist with the relative flag False and replace
    ''' False, one call per item.
    ''' </summary>
    Private Function TransferLineLoadPointAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object load data
        Dim numberItems As Integer
        Dim frameName() As String
        Dim loadPat() As String
        Dim loadType() As Integer
        Dim coordSys() As String
        Dim direction() As Integer
        Dim relDist() As Double
        Dim dist() As Double
        Dim val() As Double

        If (myInputModel.FrameObj.GetLoadPoint(MyName, numberItems, _
                    frameName, loadPat, loadType, coordSys, direction, relDist, dist, val, eItemType.Objects) = 0 And numberItems > 0) Then

            'Load the output line load
            For i = 0 To numberItems - 1
                myOutputModel.FrameObj.SetLoadPoint( _
                    MyName, loadPat(i), loadType(i), direction(i), dist(i), _
                    val(i), coordSys(i), False, False, eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Temperature items are written with loadOption in the slot after the value and replace False;
    ''' a read with zero items returns False.
    ''' </summary>
    Private Function TransferLineLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic line object load data
        Dim numberItems As Integer
        Dim frameName() As String
        Dim loadPat() As String
        Dim patternType() As Integer
        Dim val() As Double
        Dim loadOption() As String

        If (myInputModel.FrameObj.GetLoadTemperature(MyName, numberItems, _
                    frameName, loadPat, patternType, val, loadOption, eItemType.Objects) = 0 And numberItems > 0) Then

            'Load the output line load
            For i = 0 To numberItems - 1
                myOutputModel.FrameObj.SetLoadTemperature( _
                     MyName, loadPat(i), patternType(i), val(i), loadOption(i), False, eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Only the local axes are copied for each link.
    ''' </summary>
    Private Sub TransferLinkAssignments()

        'Loop through all links and transfer to the output file
        Dim numberLinks As Integer
        Dim linkNames() As String
        myInputModel.LinkObj.GetNameList(numberLinks, linkNames)
        Dim i As Integer

        For i = 0 To numberLinks - 1
            TransferLinkLocalAxisAssignments(linkNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Copies the rotation; includeDrift is read but not passed to SetLocalAxes.
    ''' </summary>
    Private Function TransferLinkLocalAxisAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic link object data
        Dim rotation As Double, includeDrift As Boolean
        If (myInputModel.LinkObj.GetLocalAxes(MyName, rotation, includeDrift) = 0) Then
            myOutputModel.LinkObj.SetLocalAxes(MyName, rotation, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    Private Function TransferLinkPropertyFDAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' This Sub and the Function below share a name. The call in the loop passes one String, so it
    ''' binds to the Function.
    ''' </summary>
    Private Sub TransferLinkLoadAssignments()

        'Loop through all links and transfer to the output file
        Dim numberLinks As Integer
        Dim linkNames() As String
        myInputModel.LinkObj.GetNameList(numberLinks, linkNames)
        Dim i As Integer

        For i = 0 To numberLinks - 1
            TransferLinkLoadAssignments(linkNames(i))
        Next

    End Sub

    Private Function TransferLinkLoadAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Seven per-area transfers run for every area; the first assigns the real property in place of
    ''' the Default that TransferArea used.
    ''' </summary>
    Private Sub TransferAreaAssignments()

        'Loop through all areas and transfer to the output file
        Dim numberAreas As Integer
        Dim areaNames() As String
        myInputModel.AreaObj.GetNameList(numberAreas, areaNames)
        Dim i As Integer

        For i = 0 To numberAreas - 1
            TransferAreaSectionPropertyAssignments(areaNames(i))
            TransferAreaStiffnessModifierAssignments(areaNames(i))
            TransferAreaMaterialOverwriteAssignments(areaNames(i))
            TransferAreaLocalAxesAssignments(areaNames(i))
            TransferAreaMassAssignments(areaNames(i))
            TransferAreaEdgeConstraintAssignments(areaNames(i))
            TransferAreaSpringAssignments(areaNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Replaces the Default property given at creation with the input's property name;
    ''' TransferAreaProperties created the property itself earlier.
    ''' </summary>
    Private Function TransferAreaSectionPropertyAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim propName As String
        If (myInputModel.AreaObj.GetProperty(MyName, propName) = 0) Then

            'Assign the property to the new area
            myOutputModel.AreaObj.SetProperty(MyName, propName, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' ModValue is unsized and left for GetModifiers to fill, then written with eItemType.Objects.
    ''' </summary>
    Private Function TransferAreaStiffnessModifierAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim ModValue() As Double
        If (myInputModel.AreaObj.GetModifiers(MyName, ModValue) = 0) Then

            myOutputModel.AreaObj.SetModifiers(MyName, ModValue, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies the area's material overwrite name as read.
    ''' </summary>
    Private Function TransferAreaMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim propName As String
        If (myInputModel.AreaObj.GetMaterialOverwrite(MyName, propName) = 0) Then

            myOutputModel.AreaObj.SetMaterialOverwrite(MyName, propName, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies the angle only; myAdvanced is read and not passed on.
    ''' </summary>
    Private Function TransferAreaLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim myAngle As Double, myAdvanced As Boolean = False
        If (myInputModel.AreaObj.GetLocalAxes(MyName, myAngle, myAdvanced) = 0) Then

            myOutputModel.AreaObj.SetLocalAxes(MyName, myAngle, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies the area mass, writing it with False and eItemType.Objects.
    ''' </summary>
    Private Function TransferAreaMassAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim myMass As Double
        If (myInputModel.AreaObj.GetMass(MyName, myMass) = 0) Then

            myOutputModel.AreaObj.SetMass(MyName, myMass, False, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies the edge constraint flag.
    ''' </summary>
    Private Function TransferAreaEdgeConstraintAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim myConstraint As Boolean
        If (myInputModel.AreaObj.GetEdgeConstraint(MyName, myConstraint) = 0) Then
            myOutputModel.AreaObj.SetEdgeConstraint(MyName, myConstraint, eItemType.Objects)
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Reads the area's spring property name, then that property's values. It writes three springs
    ''' with n = 1, replace = 3, face -1 and the coordinate system Local.
    ''' </summary>
    Private Function TransferAreaSpringAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object data
        Dim springName As String = ""
        Dim s1 As Double, s2 As Double, s3 As Double
        Dim direction As Integer, rowIndex As Integer
        Dim r3 As Integer, springOption As Integer
        Dim soilProfile As String
        Dim endLengthRatio As Double, period As Double
        Dim n As Integer
        Dim linkProp As String = ""
        Dim face As Integer = -1
        Dim replace As Integer, dof As Integer
        Dim include As Boolean
        Dim g_direct1(0 To 2) As Double
        g_direct1(0) = 1
        g_direct1(1) = 0
        g_direct1(2) = 0
        Dim g_direct2(0 To 2) As Double
        g_direct2(0) = 0
        g_direct2(1) = 1
        g_direct2(2) = 0
        Dim g_direct3(0 To 2) As Double
        g_direct3(0) = 0
        g_direct3(1) = 0
        g_direct3(2) = 1
        Dim color As Integer
        Dim SC As String = ""
        Dim Minv As String = ""
        Dim stiffness As Double
        Dim replaceAll As Boolean = False

        myInputModel.AreaObj.GetSpringAssignment(MyName, springName)

        ' The area spring property is read by name. Its three stiffnesses are written below as
        ' three springs along local (1,0,0), (0,1,0) and (0,0,1).
        Dim ret As Integer = myInputModel.PropAreaSpring.GetAreaSpringProp(springName, s1, s2, s3, _
                            r3, springOption, soilProfile, endLengthRatio, period, _
                            color, SC, Minv)

        ' Third argument per call: direction + 1 and rowIndex + 1 are both 1, and r3 + 1 uses r3
        ' from GetAreaSpringProp. Example: r3 = 0 gives 1 in all three calls.
        direction = 0
        rowIndex = 0
        n = 1
        replace = 3

        Dim cSys As String = "Local"
        If (ret = 0) Then

            myOutputModel.AreaObj.SetSpring(MyName, n, s1, direction + 1, linkProp, _
                            face, replace, dof, include, g_direct1, stiffness, replaceAll, cSys, eItemType.Objects)

            myOutputModel.AreaObj.SetSpring(MyName, n, s2, rowIndex + 1, linkProp, _
                            face, replace, dof, include, g_direct2, stiffness, replaceAll, cSys, eItemType.Objects)

            myOutputModel.AreaObj.SetSpring(MyName, n, s3, r3 + 1, linkProp, _
                            face, replace, dof, include, g_direct3, stiffness, replaceAll, cSys, eItemType.Objects)

            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies uniform, temperature and wind pressure loads for every area.
    ''' </summary>
    Private Sub TransferAreaLoadAssignments()

        'Loop through all areas and transfer to the output file
        Dim numberAreas As Integer
        Dim areaNames() As String
        myInputModel.AreaObj.GetNameList(numberAreas, areaNames)
        Dim i As Integer

        For i = 0 To numberAreas - 1
            TransferAreaLoadUniformAssignments(areaNames(i))
            TransferAreaLoadTemperatureAssignments(areaNames(i))
            TransferAreaLoadWindPressureAssignments(areaNames(i))
        Next

    End Sub

    ''' <summary>
    ''' Uniform loads are written one item at a time with replace False, so an area with loads in
    ''' several patterns keeps all of them. The And test returns False for zero items.
    ''' </summary>
    Private Function TransferAreaLoadUniformAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object load data
        Dim numberItems As Integer
        Dim areaName() As String
        Dim loadPat() As String
        Dim coordSys() As String
        Dim direction() As Integer
        Dim val1() As Double
        Dim replace As Boolean = False

        'Load the output area object
        If (myInputModel.AreaObj.GetLoadUniform(MyName, numberItems, _
                    areaName, loadPat, coordSys, direction, val1, eItemType.Objects) = 0 And numberItems > 0) Then

            For i = 0 To numberItems - 1
                myOutputModel.AreaObj.SetLoadUniform( _
                    MyName, loadPat(i), val1(i), direction(i), replace, _
                    coordSys(i), eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Temperature items are written with loadOption after the value and replace False, one call
    ''' per item.
    ''' </summary>
    Private Function TransferAreaLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get basic area object load data
        Dim numberItems As Integer
        Dim areaName() As String
        Dim loadPat() As String
        Dim patternType() As Integer
        Dim loadOption() As String
        Dim val() As Double
        Dim replace As Boolean = False

        'Load the output area object
        If (myInputModel.AreaObj.GetLoadTemperature(MyName, numberItems, _
                    areaName, loadPat, patternType, val, loadOption, eItemType.Objects) = 0 And numberItems > 0) Then

            For i = 0 To numberItems - 1
                myOutputModel.AreaObj.SetLoadTemperature( _
                     MyName, loadPat(i), patternType(i), val(i), loadOption(i), replace, eItemType.Objects)
            Next
            retVal = True
        End If

        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Copies the wind pressure items, each with its pattern, pressureAction and value; this setter
    ''' takes no replace argument.
    ''' </summary>
    Private Function TransferAreaLoadWindPressureAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False
        'Get basic area object load data
        Dim numberItems As Integer
        Dim areaName() As String
        Dim loadPat() As String
        Dim pressureAction() As Integer
        Dim val1() As Double
        'Load the output area object
        If (myInputModel.AreaObj.GetLoadWindPressure(MyName, numberItems, _
                    areaName, loadPat, pressureAction, val1, eItemType.Objects) = 0 And numberItems > 0) Then

            For i = 0 To numberItems - 1
                myOutputModel.AreaObj.SetLoadWindPressure( _
                    MyName, loadPat(i), pressureAction(i), val1(i), eItemType.Objects)
            Next
            retVal = True

        End If
        'Return
        Return retVal
    End Function

    ''' <summary>
    ''' Makes the same reads and exclusive-or as TransferLineInsertionPointAssignments, but remaps
    ''' the cardinal point with the combined flags. Example: MirrorAboutAxis2 and SectionMirror2
    ''' both True give a combined False, so cardinalPoint 1 stays 1 here, while the other method
    ''' maps it to 3.
    ''' </summary>
    Private Function zTransferLineInsertionPointAssignments(ByVal MyName As String) As Boolean
        Dim retVal As Boolean = False

        'Get the insertion point data of the line object
        Dim ret1 As Integer
        Dim cardinalPoint As Integer, cardinalPoint1 As Integer
        Dim MirrorAboutAxis2 As Boolean, MirrorAboutAxis3 As Boolean
        Dim SectionMirror2 As Boolean, SectionMirror3 As Boolean
        Dim StiffTransform As Boolean
        Dim PlanOffset() As Double = New Double(2) {}
        Dim ProfileOffset() As Double = New Double(2) {}
        Dim CSys As String

        ret1 = myInputModel.FrameObj.GetInsertionPoint_1(MyName, cardinalPoint, _
                                                MirrorAboutAxis2, MirrorAboutAxis3, StiffTransform, _
                                                PlanOffset, ProfileOffset, CSys)

        Dim name As String, Section As String

        ret1 = myInputModel.FrameObj.GetSection(MyName, name, Section)

        Dim myFrameSectionType As eFramePropType
        ret1 = myInputModel.PropFrame.GetTypeOAPI(name, myFrameSectionType)

        Dim ETABSFrameSectionMirror2 As Boolean = False
        Dim ETABSFrameSectionMirror3 As Boolean = False
        Dim fileName As String
        Dim matProp As String
        Dim T3 As Double
        Dim T2 As Double
        Dim TF As Double
        Dim TW As Double
        Dim t2b As Double
        Dim Dis As Double
        Dim R As Double
        Dim Color As Integer
        Dim Notes As String
        Dim GUID As String

        Select Case myFrameSectionType

            Case eFramePropType.Angle

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetSteelAngle(name, fileName, matProp, T3, T2, _
                        TF, TW, R, SectionMirror2, SectionMirror3, Color, Notes, GUID)
                End If

                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.Concrete_L

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetConcreteL(name, fileName, matProp, T3, T2, _
                        TF, TW, t2b, SectionMirror2, SectionMirror3, Color, Notes, GUID)
                End If

                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.Channel

                If ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetChannel_1(name, fileName, matProp, T3, T2, _
                        TF, TW, SectionMirror2, Color, Notes, GUID)
                End If

                If (MirrorAboutAxis2 AndAlso SectionMirror2) Then
                    ETABSFrameSectionMirror2 = False
                ElseIf Not MirrorAboutAxis2 AndAlso Not SectionMirror2 Then
                    ETABSFrameSectionMirror2 = False
                Else
                    ETABSFrameSectionMirror2 = True
                End If

            Case eFramePropType.DblAngle

                If ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetDblAngle_1(name, fileName, matProp, T3, T2, _
                        TF, TW, Dis, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.T

                If ETABSFrameSectionRadiusAvailable AndAlso ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetTee_1(name, fileName, matProp, T3, T2, _
                        TF, TW, R, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

            Case eFramePropType.ConcreteTee

                If ETABSFrameSectionMirrorAvailable Then
                    ret1 = myInputModel.PropFrame.GetConcreteTee(name, fileName, matProp, T3, T2, _
                        TF, TW, t2b, SectionMirror3, Color, Notes, GUID)
                End If

                If MirrorAboutAxis3 AndAlso SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                ElseIf Not MirrorAboutAxis3 AndAlso Not SectionMirror3 Then
                    ETABSFrameSectionMirror3 = False
                Else
                    ETABSFrameSectionMirror3 = True
                End If

        End Select

        If ret1 = 0 Then

            'Map the cardinal point for mirrored sections
            cardinalPoint1 = cardinalPoint
            ' Same swap table as TransferLineInsertionPointAssignments; only the flags that drive
            ' it differ.
            Select Case cardinalPoint
                Case 1
                    If ETABSFrameSectionMirror2 Then
                        If ETABSFrameSectionMirror3 Then
                            cardinalPoint1 = 9
                        Else
                            cardinalPoint1 = 3
                        End If
                    ElseIf ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 7
                    End If
                Case 2
                    If ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 8
                    End If
                Case 3
                    If ETABSFrameSectionMirror2 Then
                        If ETABSFrameSectionMirror3 Then
                            cardinalPoint1 = 7
                        Else
                            cardinalPoint1 = 1
                        End If
                    ElseIf ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 9
                    End If
                Case 4
                    If ETABSFrameSectionMirror2 Then
                        cardinalPoint1 = 6
                    End If
                Case 6
                    If ETABSFrameSectionMirror2 Then
                        cardinalPoint1 = 4
                    End If
                Case 7
                    If ETABSFrameSectionMirror2 Then
                        If ETABSFrameSectionMirror3 Then
                            cardinalPoint1 = 3
                        Else
                            cardinalPoint1 = 9
                        End If
                    ElseIf ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 1
                    End If
                Case 8
                    If ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 2
                    End If
                Case 9
                    If ETABSFrameSectionMirror2 Then
                        If ETABSFrameSectionMirror3 Then
                            cardinalPoint1 = 1
                        Else
                            cardinalPoint1 = 7
                        End If
                    ElseIf ETABSFrameSectionMirror3 Then
                        cardinalPoint1 = 3
                    End If
                Case 10
                Case 11
            End Select

            ret1 = myOutputModel.FrameObj.SetInsertionPoint_1(MyName, cardinalPoint1, _
                                     ETABSFrameSectionMirror2, ETABSFrameSectionMirror3, StiffTransform, _
                                     PlanOffset, ProfileOffset, CSys, eItemType.Objects)

            retVal = True

        End If

        'Return
        Return retVal

    End Function

    ''' <summary>
    ''' Refreshes the output model's view with 0 and True; Convert calls it once, after all
    ''' transfers and before the save.
    ''' </summary>
    Private Sub RefreshView()
        myOutputModel.View.RefreshView(0, True)
    End Sub

End Class
