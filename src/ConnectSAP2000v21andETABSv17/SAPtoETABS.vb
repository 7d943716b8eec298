' Converts a model that the SAP2000v1 application opens from a file into a new ETABSv17 model,
' copying definitions, objects and assignments name by name and saving the result in the input's
' folder. Convert is the only entry point: it starts both applications, stores their model handles
' in fields that every Transfer method reads, then calls TransferDefinitions, TransferObjects and
' TransferAssignments in that order, refreshes the view and saves. The order matters because later
' items refer to earlier ones by name: frames and areas name their end points, sections name
' materials, and load assignments name load patterns. A typical per-item helper reads one item
' through the input API and, when that read returns 0, writes the same values through the matching
' output setter under the same name; the setter's return code stays in a local and is not passed
' up. Only an exception stops the run, and then nothing is saved.
Imports SAP2000v1
Imports ETABSv17

''' <summary>
''' An instance converts one input model per call to Convert. Convert fills the model fields below
''' before any Transfer method runs, and every Transfer method depends on them. Because all helpers
''' are Private and reach the models only through these fields, Convert is the only way to drive a
''' conversion.
''' </summary>
Public Class SAPtoETABS

    'etabs model
    Private myOutputObj As ETABSv17.cOAPI
    ''' <summary>
    ''' Output model handle. Every Set, Add and Delete call in the Transfer methods goes through it,
    ''' so Convert must assign it before any of them is called.
    ''' </summary>
    Private myOutputModel As ETABSv17.cSapModel
    ''' <summary>
    ''' Database units for the new output model, copied by number from the input's database units
    ''' and used only when the blank model is initialized.
    ''' </summary>
    Private myOutputDBUnits As ETABSv17.eUnits
    ''' <summary>
    ''' Present units for the output, copied by number from the input's present units and applied
    ''' only when that value is positive.
    ''' </summary>
    Private myOutputPresentUnits As ETABSv17.eUnits

    'sap2000 model
    Private myInputObj As SAP2000v1.cOAPI
    ''' <summary>
    ''' Input model handle. Every Get and GetNameList call goes through it, so the input file must
    ''' already be open when any Transfer method runs.
    ''' </summary>
    Private myInputModel As SAP2000v1.cSapModel
    ''' <summary>
    ''' Database units of the opened input file, read right after OpenFile. Convert's test on this
    ''' value decides which units the output is initialized with.
    ''' </summary>
    Private myInputDBUnits As SAP2000v1.eUnits
    ''' <summary>
    ''' Present units of the input model, read after the output model is blank so they can be
    ''' applied to it.
    ''' </summary>
    Private myInputPresentUnits As SAP2000v1.eUnits

    ''' <summary>
    ''' Extension added to the input's base name to build the saved output path.
    ''' </summary>
    Private outFileExt As String = ".sdb"
    ''' <summary>
    ''' Gathers one line for each frame or link that got a different name in the output. Nothing in
    ''' this class resets it, so a second Convert on the same instance appends to the text from the
    ''' first.
    ''' </summary>
    Private errorString As String

    Friend Sub New()
    End Sub

    '   Convert - This function is the main transfer function.  It
    '   starts both the input and output applications and has the
    '   input application open a model to be converted.  It then
    '   copies all of the data from the input model to the output
    '   model.  If the copy succeeds, the new model is saved.

    Friend Sub Convert(ByRef sapObj As SAP2000v1.cOAPI, _
                       ByRef etabsObj As ETABSv17.cOAPI, _
                       ByVal inFileName As String)

        'Grab interfaces from SAP and ETABS
        Dim outFileName As String
        ' The Try wraps every step, so an exception from any API call skips the remaining
        ' transfers and the save and ends in the message box. API calls that fail only by
        ' returning a nonzero code do not throw, so the run goes on past them.
        Try
            ' Both application objects are kept in fields because the Transfer methods take only
            ' item names as arguments and reach the two models through these fields.
            myInputObj = sapObj
            myOutputObj = etabsObj
            'This starts the application.
            myInputObj.ApplicationStart(SAP2000v1.eUnits.kip_in_F, True, "")
            ' The model handle is taken after ApplicationStart, because SapModel belongs to the
            ' running application.
            myInputModel = myInputObj.SapModel
            'This opens the sap2000 file
            myInputModel.File.OpenFile(inFileName)
            'This gets the unit system of the native file.
            myInputDBUnits = myInputModel.GetDatabaseUnits()
            'Convert to the same unit system, ETABS recognizes all the unit systems
            'that SAP2000 does except for the Metric system so we must check for
            'those cases before using it.
            myOutputDBUnits = myInputDBUnits

            'Start ETABS
            myOutputObj.ApplicationStart()
            ' The output model handle is likewise taken only after its application has started.
            myOutputModel = myOutputObj.SapModel
            ' Only a positive unit value is carried across. For zero or a negative value the
            ' output is initialized in kip_in_F. Assigning the input enum to the output enum
            ' converts by numeric value, so the output gets whatever member has the same number.
            If (myInputDBUnits > 0) Then
                myOutputModel.InitializeNewModel(myOutputDBUnits)
            Else
                myOutputModel.InitializeNewModel(ETABSv17.eUnits.kip_in_F)
            End If
            ' NewBlank comes after InitializeNewModel so the empty model uses the units chosen
            ' above. Every transfer below adds to this blank model.
            myOutputModel.File.NewBlank()
            ' Present units are read from the input and copied by number. A value of zero or less
            ' is not applied, which leaves the present units that initialization set.
            myInputPresentUnits = myInputModel.GetPresentUnits()
            myOutputPresentUnits = myInputPresentUnits
            If (myInputPresentUnits > 0) Then
                myOutputModel.SetPresentUnits(myOutputPresentUnits)
            End If


            'Transfer definitions
            TransferDefinitions()

            'Transfer objects
            TransferObjects()

            'Transfer assignments
            TransferAssignments()

            'Refresh
            RefreshView()

            ' Output path is the input's directory, a separator, the input's base name without
            ' extension, and outFileExt. For an input "models\frame.abc" this yields
            ' "models\frame.sdb", so only the extension changes.
            outFileName = IO.Path.GetDirectoryName(inFileName) & _
                    IO.Path.DirectorySeparatorChar & _
                    IO.Path.GetFileNameWithoutExtension(inFileName) & _
                    outFileExt

            'If there was no failure, save the output file.
            myOutputModel.File.Save(outFileName)
        Catch ex As Exception
            ' Only ex.Message is shown. Whatever had already been written into the output model
            ' stays in the running application unsaved.
            MsgBox(String.Format("An error occurred converting the data file.{0}", _
                                    Environment.NewLine) & "Error Message: " & ex.Message)
        End Try

    End Sub

    '
    '   Definition Transfer Functions
    '

    Private Sub TransferDefinitions()

        'Level 0 definitions
        '    Materials
        TransferMaterials()

        '    Frame section properties
        TransferFrameSections()

        '    Link/supports properties
        TransferLinkSupportProperties()

        '    Area/solid section properties
        TransferAreaProperties()

        'Load Patterns
        TransferLoadPatterns()

    End Sub

    ''' <summary>
    ''' Copies each material by name, carrying only its type, color, notes and GUID through
    ''' SetMaterial. The input's material-type enum goes to the output setter and is converted by
    ''' number. TransferDefinitions calls this first because frame and area properties written later
    ''' name these materials.
    ''' </summary>
    Private Sub TransferMaterials()
        Dim NumberNames As Integer
        Dim MyName() As String
        Dim ret As Integer

        'Get materials defined with list of all property definitions
        ret = myInputModel.PropMaterial.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            Dim matType As SAP2000v1.eMatType
            Dim color As Integer
            Dim notes As String
            Dim guid As String

            ' A material whose read fails is skipped, and the loop moves on to the next name.
            ret = myInputModel.PropMaterial.GetMaterial(MyName(i), matType, color, notes, guid)
            If (ret = 0) Then
                ret = myOutputModel.PropMaterial.SetMaterial(MyName(i), matType, color, notes, guid)
            End If
        Next

    End Sub

    Private Sub TransferFrameSections()
        Dim myName() As String
        Dim nCount As Integer
        Dim ret As Integer

        ' Count and array are reset before GetNameList. With no frame properties both loops do
        ' nothing.
        nCount = 0
        ReDim myName(-1)

        'get frame property names
        ret = myInputModel.PropFrame.GetNameList(nCount, myName)

        'The list of frame property names should now contain your property.  To get the property
        'you need to determine the type of property
        For i = 0 To nCount - 1
            Dim frameType As SAP2000v1.eFramePropType
            ' The type decides which shape-specific helper runs. Each helper reads that shape's
            ' own parameter list and writes it with the matching ETABSv17 setter under the same
            ' name.
            ret = myInputModel.PropFrame.GetTypeOAPI(myName(i), frameType)

            ' Only the eleven plain shapes listed here are created in this pass. Auto,
            ' BuiltupICoverplate and Variable names fall through and are created in the second
            ' pass.
            Select Case (frameType)
                Case SAP2000v1.eFramePropType.Angle
                    TransferFrameAngleSection(myName(i))
                Case SAP2000v1.eFramePropType.Box
                    TransferFrameBoxSection(myName(i))
                Case SAP2000v1.eFramePropType.Channel
                    TransferFrameChannelSection(myName(i))
                Case SAP2000v1.eFramePropType.Circle
                    TransferFrameCircleSection(myName(i))
                Case SAP2000v1.eFramePropType.DbChannel
                    TransferFrameDbChannelSection(myName(i))
                Case SAP2000v1.eFramePropType.DblAngle
                    TransferFrameDblAngleSection(myName(i))
                Case SAP2000v1.eFramePropType.General
                    TransferFrameGeneralSection(myName(i))
                Case SAP2000v1.eFramePropType.I
                    TransferFrameISection(myName(i))
                Case SAP2000v1.eFramePropType.Pipe
                    TransferFramePipeSection(myName(i))
                Case SAP2000v1.eFramePropType.Rectangular
                    TransferFrameRectangularSection(myName(i))
                Case SAP2000v1.eFramePropType.T
                    TransferFrameTSection(myName(i))
            End Select

            ' Runs for every name in this pass, including the auto, cover-plate and variable names
            ' whose sections are only made later. The second pass copies modifiers again for those
            ' names after creating them.
            TransferFrameSectionModifier(myName(i))
        Next

        'need to do auto selection shapes and nonprismatic
        For i = 0 To nCount - 1
            ' The type is read again instead of being kept from the first pass, so each pass makes
            ' its own GetTypeOAPI call per name.
            Dim frametype As SAP2000v1.eFramePropType
            ret = myInputModel.PropFrame.GetTypeOAPI(myName(i), frametype)

            Select Case (frametype)
                Case SAP2000v1.eFramePropType.Auto
                    ' For auto, cover-plate and variable sections, modifiers are copied only when
                    ' the section helper returned True, that is, when its read from the input
                    ' succeeded.
                    If TransferFrameAutoSection(myName(i)) Then TransferFrameSectionModifier(myName(i))
                Case SAP2000v1.eFramePropType.BuiltupICoverplate
                    If TransferFrameBuiltupICoverplateSection(myName(i)) Then TransferFrameSectionModifier(myName(i))
                Case SAP2000v1.eFramePropType.Variable
                    If TransferFrameVariableSection(myName(i)) Then TransferFrameSectionModifier(myName(i))
                ' Rectangular and circular shapes get both the beam and the column rebar pair.
                ' Each helper returns False and writes nothing when the input has no readable data
                ' of its kind for that name.
                Case SAP2000v1.eFramePropType.Rectangular, SAP2000v1.eFramePropType.Circle
                    TransferFrameRebarBeamSection(myName(i))
                    TransferFrameRebarColumnSection(myName(i))
                Case SAP2000v1.eFramePropType.I, SAP2000v1.eFramePropType.Angle
                    TransferFrameIAngleRebarSection(myName(i))
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Reads the angle's material and four dimensions, then writes them with SetAngle. The file
    ''' name from GetAngle is not passed on, so the output section is defined by its dimensions
    ''' alone. Returns True when the read succeeded; the SetAngle code is kept in ret and not
    ''' examined.
    ''' </summary>
    Private Function TransferFrameAngleSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameAngleSection = False
        ret = myInputModel.PropFrame.GetAngle(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetAngle(MyName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)
            TransferFrameAngleSection = True
        End If
    End Function

    ''' <summary>
    ''' Same pattern as the angle helper, using the GetTube and SetTube pair. Material, the four
    ''' dimensions, color, notes and GUID go across; the file name is dropped.
    ''' </summary>
    Private Function TransferFrameBoxSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameBoxSection = False
        ret = myInputModel.PropFrame.GetTube(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetTube(MyName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)
            TransferFrameBoxSection = True
        End If
    End Function

    ''' <summary>
    ''' Channel variant of the angle helper: GetChannel supplies material, four dimensions, color,
    ''' notes and GUID, and all but the file name go to SetChannel in the same order.
    ''' </summary>
    Private Function TransferFrameChannelSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameChannelSection = False
        ret = myInputModel.PropFrame.GetChannel(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetChannel(MyName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)
            TransferFrameChannelSection = True
        End If
    End Function

    ''' <summary>
    ''' Circle variant. Only material and radius describe the shape. The integer read into
    ''' myConcrete sits in the same slot in GetCircle and SetCircle and is copied unchanged.
    ''' </summary>
    Private Function TransferFrameCircleSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myRadius As Double
        Dim myConcrete As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameCircleSection = False
        ret = myInputModel.PropFrame.GetCircle(MyName, myFileName, myMaterial, myRadius, myConcrete, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetCircle(MyName, myMaterial, myRadius, myConcrete, myNotes, myGUID)
            TransferFrameCircleSection = True
        End If
    End Function

    ''' <summary>
    ''' Double-channel variant. Besides the four dimensions, the extra value mydis read between the
    ''' thicknesses and the color is passed to SetDblChannel in the same position.
    ''' </summary>
    Private Function TransferFrameDbChannelSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim mydis As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameDbChannelSection = False
        ret = myInputModel.PropFrame.GetDblChannel(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, mydis, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetDblChannel(MyName, myMaterial, myT3, myT2, myTf, myTw, mydis, myColor, myNotes, myGUID)
            TransferFrameDbChannelSection = True
        End If
    End Function

    ''' <summary>
    ''' Double-angle variant. myDistance is read after the four dimensions and passed to SetDblAngle
    ''' in the same slot. The file name is dropped, as in the other shape helpers.
    ''' </summary>
    Private Function TransferFrameDblAngleSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim myDistance As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameDblAngleSection = False
        ret = myInputModel.PropFrame.GetDblAngle(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, myDistance, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetDblAngle(MyName, myMaterial, myT3, myT2, myTf, myTw, myDistance, myColor, myNotes, myGUID)
            TransferFrameDblAngleSection = True
        End If
    End Function

    ''' <summary>
    ''' Copies a general section by its computed values, not by dimensions. Area, the two shear
    ''' areas, torsion, the two moments of inertia, section moduli, plastic moduli, radii of
    ''' gyration and the centroid offsets all go across exactly as read, so nothing is recomputed.
    ''' </summary>
    Private Function TransferFrameGeneralSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myArea As Double
        Dim myAs2 As Double
        Dim myAs3 As Double
        Dim myTorsion As Double
        Dim myI22 As Double
        Dim myI33 As Double
        Dim ms22 As Double
        Dim ms33 As Double
        Dim myr22 As Double
        Dim myr33 As Double
        Dim myz22 As Double
        Dim myz33 As Double
        Dim myx_cg As Double
        Dim myy_cg As Double
        Dim mycolor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameGeneralSection = False
        ret = myInputModel.PropFrame.GetGeneral(MyName, myFileName, myMaterial, myArea, myAs2, myAs3, myTorsion, myI22, myI33, ms22, ms33, myr22, myr33, myz22, myz33, myx_cg, myy_cg, mycolor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetGeneral(MyName, myMaterial, myArea, myAs2, myAs3, myTorsion, myI22, myI33, ms22, ms33, myr22, myr33, myz22, myz33, myx_cg, myy_cg, mycolor, myNotes, myGUID)
            TransferFrameGeneralSection = True
        End If
    End Function

    ''' <summary>
    ''' I-section variant. Height, top flange width and thickness, bottom flange width and
    ''' thickness, and web thickness go to SetISection in the order GetISection returns them.
    ''' </summary>
    Private Function TransferFrameISection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myHeight As Double
        Dim myWtop As Double
        Dim myToptk As Double
        Dim myWbot As Double
        Dim myBottk As Double
        Dim mytkw As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameISection = False
        ret = myInputModel.PropFrame.GetISection(MyName, myFileName, myMaterial, myHeight, myWtop, myToptk, myWbot, myBottk, mytkw, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetISection(MyName, myMaterial, myHeight, myWtop, myToptk, myWbot, myBottk, mytkw, myColor, myNotes, myGUID)
            TransferFrameISection = True
        End If
    End Function

    ''' <summary>
    ''' Pipe variant. Diameter and wall thickness describe the shape. The integer read into
    ''' myConcrete is copied in the same slot of SetPipe.
    ''' </summary>
    Private Function TransferFramePipeSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myDiameter As Double
        Dim myTk As Double
        Dim myConcrete As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFramePipeSection = False
        ret = myInputModel.PropFrame.GetPipe(MyName, myFileName, myMaterial, myDiameter, myTk, myConcrete, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetPipe(MyName, myMaterial, myDiameter, myTk, myConcrete, myNotes, myGUID)
            TransferFramePipeSection = True
        End If
    End Function

    ''' <summary>
    ''' Rectangle variant. T3 and T2 are the two dimensions, and the integer in myConcrete is copied
    ''' unchanged in the slot both calls share.
    ''' </summary>
    Private Function TransferFrameRectangularSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myConcrete As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameRectangularSection = False
        ret = myInputModel.PropFrame.GetRectangle(MyName, myFileName, myMaterial, myT3, myT2, myConcrete, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetRectangle(MyName, myMaterial, myT3, myT2, myConcrete, myNotes, myGUID)
            TransferFrameRectangularSection = True
        End If
    End Function

    ''' <summary>
    ''' Tee variant of the angle helper, using GetTee and SetTee with the same four dimensions.
    ''' </summary>
    Private Function TransferFrameTSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myFileName As String
        Dim myMaterial As String
        Dim myT3 As Double
        Dim myT2 As Double
        Dim myTf As Double
        Dim myTw As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGUID As String

        TransferFrameTSection = False
        ret = myInputModel.PropFrame.GetTee(MyName, myFileName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)

        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetTee(MyName, myMaterial, myT3, myT2, myTf, myTw, myColor, myNotes, myGUID)
            TransferFrameTSection = True
        End If
    End Function

    ''' <summary>
    ''' Copies the modifier array of one frame property. Value is sized by GetModifiers and passed
    ''' to SetModifiers unchanged. Returns True when the read succeeded, whatever SetModifiers
    ''' returned.
    ''' </summary>
    Private Function TransferFrameSectionModifier(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim Value() As Double

        TransferFrameSectionModifier = False

        ' Called for every name in the first pass, and in the second pass again for auto,
        ' cover-plate and variable sections after those are created.
        ret = myInputModel.PropFrame.GetModifiers(MyName, Value)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetModifiers(MyName, Value)
            TransferFrameSectionModifier = True
        End If
    End Function

    ''' <summary>
    ''' Copies an auto-select list. myProps holds the names of other sections, which is why this
    ''' runs only in the second pass, after the first pass has created the plain shapes. numProps
    ''' and the list go to the output as read.
    ''' </summary>
    Private Function TransferFrameAutoSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numProps As Integer
        Dim myProps() As String
        Dim refPoint As String
        Dim offsetY As String
        Dim offsetZ As String

        TransferFrameAutoSection = False

        ret = myInputModel.PropFrame.GetAutoSelectSteel(MyName, numProps, myProps, refPoint, offsetY, offsetZ)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetAutoSelectSteel(MyName, numProps, myProps, refPoint, offsetY, offsetZ)
            TransferFrameAutoSection = True
        End If

    End Function

    Private Function TransferFrameBuiltupICoverplateSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim FileName As String
        Dim t3 As Double
        Dim t2 As Double
        Dim tfb As Double
        Dim tft As Double
        Dim tw As Double
        Dim cmt As String
        Dim wht As Double
        Dim wht2 As Double
        Dim btt As String
        Dim color As Integer
        Dim notes As String
        Dim guid As String

        TransferFrameBuiltupICoverplateSection = False
        ret = myInputModel.PropFrame.GetCoverPlatedI(MyName, FileName, t3, t2, tfb, tft, tw, cmt, wht, wht2, btt, color, notes, guid)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetCoverPlatedI(MyName, FileName, t3, t2, tfb, tft, tw, cmt, wht, wht2, btt, color, notes, guid)
            TransferFrameBuiltupICoverplateSection = True
        End If
    End Function

    ''' <summary>
    ''' Copies a nonprismatic section. NumPoints and the parallel per-segment arrays come back from
    ''' GetNonPrismatic and go to SetNonPrismatic unchanged, so segment count and order are kept. It
    ''' runs in the second pass with the other sections that depend on earlier ones.
    ''' </summary>
    Private Function TransferFrameVariableSection(ByVal MyName As String) As Boolean
        Dim propnames() As String
        Dim FD() As String
        Dim varlist() As Double
        Dim frictionTypeI() As Integer
        Dim MatTypeI() As Integer
        Dim WebTypeI() As Integer
        Dim Color As Integer
        Dim Notes As String
        Dim GUID As String
        Dim NumPoints As Integer
        Dim ret As Integer

        TransferFrameVariableSection = False
        ret = myInputModel.PropFrame.GetNonPrismatic(MyName, NumPoints, propnames, FD, varlist, frictionTypeI, MatTypeI, WebTypeI, Color, Notes, GUID)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetNonPrismatic(MyName, NumPoints, propnames, FD, varlist, frictionTypeI, MatTypeI, WebTypeI, Color, Notes, GUID)
            TransferFrameVariableSection = True
        End If

    End Function

    ''' <summary>
    ''' Copies beam rebar data for a concrete-style frame section. FileName, the material and the
    ''' six numeric values go across positionally, and the section itself must already exist from
    ''' the first pass.
    ''' </summary>
    Private Function TransferFrameRebarBeamSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim FileName As String
        Dim MATERIAL As String
        Dim TCover As Double
        Dim BCover As Double
        Dim TBARS As Double
        Dim CBARS As Double
        Dim BBARS As Double
        Dim RBARS As Double

        TransferFrameRebarBeamSection = False
        ret = myInputModel.PropFrame.GetRebarBeam(MyName, FileName, MATERIAL, TCover, BCover, TBARS, CBARS, BBARS, RBARS)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetRebarBeam(MyName, FileName, MATERIAL, TCover, BCover, TBARS, CBARS, BBARS, RBARS)
            TransferFrameRebarBeamSection = True
        End If
    End Function

    ''' <summary>
    ''' Copies column rebar data. The fifteen arguments, from FileName through toBeDesigned, are
    ''' passed back to SetRebarColumn in the order GetRebarColumn filled them.
    ''' </summary>
    Private Function TransferFrameRebarColumnSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim FileName As String
        Dim MATERIAL As String
        Dim PATTERN As Integer
        Dim SHAPE As Integer
        Dim cover As Double
        Dim NUMBAR As Integer
        Dim numR3 As Integer
        Dim numR2 As Integer
        Dim barSizeMat As String
        Dim tieSizeMat As String
        Dim TIESPACE As Double
        Dim numIntTieX As Integer
        Dim numIntTieY As Integer
        Dim toBeDesigned As Boolean

        TransferFrameRebarColumnSection = False
        ret = myInputModel.PropFrame.GetRebarColumn(MyName, FileName, MATERIAL, PATTERN, SHAPE, cover, NUMBAR, numR3, numR2, barSizeMat, tieSizeMat, TIESPACE, numIntTieX, numIntTieY, toBeDesigned)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetRebarColumn(MyName, FileName, MATERIAL, PATTERN, SHAPE, cover, NUMBAR, numR3, numR2, barSizeMat, tieSizeMat, TIESPACE, numIntTieX, numIntTieY, toBeDesigned)
            TransferFrameRebarColumnSection = True
        End If
    End Function

    Private Function TransferFrameIAngleRebarSection(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim FileName As String
        Dim MATERIAL As String
        Dim TCover As Double
        Dim BCover As Double
        Dim TBARS As Double
        Dim CBARS As Double
        Dim BBARS As Double
        Dim RBARS As Double

        TransferFrameIAngleRebarSection = False
        ret = myInputModel.PropFrame.GetRebarBeam(MyName, FileName, MATERIAL, TCover, BCover, TBARS, CBARS, BBARS, RBARS)
        If (ret = 0) Then
            ret = myOutputModel.PropFrame.SetRebarBeam(MyName, FileName, MATERIAL, TCover, BCover, TBARS, CBARS, BBARS, RBARS)
            TransferFrameIAngleRebarSection = True
        End If
    End Function

    ''' <summary>
    ''' Copies link and support properties in a single pass. Each name's link type chooses a helper,
    ''' and a type the Select does not list is not copied. Link properties need no second pass
    ''' because none of the helpers reads a reference to another property.
    ''' </summary>
    Private Sub TransferLinkSupportProperties()

        Dim myName() As String
        Dim nCount As Integer
        Dim ret As Integer

        nCount = 0
        ' Count and array are reset before GetNameList, so an input with no link properties leaves
        ' the loop empty.
        ReDim myName(-1)

        'get link/support property names
        ret = myInputModel.PropLink.GetNameList(nCount, myName)

        'The list of link property names should now contain your property.  To get the property
        'you need to determine the type of property
        For i = 0 To nCount - 1
            Dim linkType As SAP2000v1.eLinkPropType
            ret = myInputModel.PropLink.GetTypeOAPI(myName(i), linkType)

            ' Isolator1 to Isolator4 are routed to the rubber, friction, TC friction and triple
            ' pendulum helpers, in that order, as written in the cases below.
            Select Case linkType
                Case SAP2000v1.eLinkPropType.Damper
                    TransferLinkDamperProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Gap
                    TransferLinkGapProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Hook
                    TransferLinkHookProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Isolator1
                    TransferLinkRubberIsolatorProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Isolator2
                    TransferLinkFrictionIsolatorProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Isolator3
                    TransferLinkTCFrictionIsolatorProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Linear
                    TransferLinkLinearProperties(myName(i))
                Case SAP2000v1.eLinkPropType.MultilinearElastic
                    TransferLinkMultilinearElasticProperties(myName(i))
                Case SAP2000v1.eLinkPropType.MultilinearPlastic
                    TransferLinkMultilinearPlasticProperties(myName(i))
                Case SAP2000v1.eLinkPropType.PlasticWen
                    TransferLinkPlasticWenProperties(myName(i))
                Case SAP2000v1.eLinkPropType.Isolator4
                    TransferLinkTriplePendulumIsolatorProperties(myName(i))
                Case SAP2000v1.eLinkPropType.DamperBilinear
                    TransferLinkDamperBilinearProperties(myName(i))
                Case SAP2000v1.eLinkPropType.DamperFrictionSpring
                    TransferLinkDamperFrictionSpringProperties(myName(i))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Copies a damper link. The per-direction arrays are declared with upper bound 5, so each
    ''' holds six entries. GetDamper fills them and the same arrays go to SetDamper, keeping each
    ''' entry's position. myDJ2, myDJ3, the file name and the GUID are scalars copied alongside.
    ''' </summary>
    Private Function TransferLinkDamperProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myce(5) As Double
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkDamperProperties = False
        ret = myInputModel.PropLink.GetDamper(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetDamper(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)
            TransferLinkDamperProperties = True
        End If
    End Function

    ''' <summary>
    ''' Gap link: same argument shape as the damper helper but without the myce array. The seven
    ''' arrays and four scalars pass from GetGap to SetGap unchanged.
    ''' </summary>
    Private Function TransferLinkGapProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkGapProperties = False
        ret = myInputModel.PropLink.GetGap(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetGap(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)
            TransferLinkGapProperties = True
        End If
    End Function

    ''' <summary>
    ''' Hook link: same argument list as the gap helper, now through GetHook and SetHook.
    ''' </summary>
    Private Function TransferLinkHookProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkHookProperties = False
        ret = myInputModel.PropLink.GetHook(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetHook(MyName, _
                                            myDirectionAvailable, _
                                            myNonLinearAvailable, _
                                            myCouplingAvailable, _
                                            myJ1, myJ2, mycj, mysj, _
                                            myDJ2, myDJ3, _
                                            myfilename, mypropguid)
            TransferLinkHookProperties = True
        End If
    End Function

    ''' <summary>
    ''' Friction isolator: adds the mymu and myrate arrays to the damper layout and ends with three
    ''' scalars, mySsliding, myHo and eh, which go across in their read positions.
    ''' </summary>
    Private Function TransferLinkFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myce(5) As Double
        Dim mymu(5) As Double
        Dim myrate(5) As Double
        Dim mySsliding As Double
        Dim myHo As Double
        Dim eh As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkFrictionIsolatorProperties = False
        ret = myInputModel.PropLink.GetFrictionIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, mymu, myrate, _
                                              mySsliding, myHo, eh, myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetFrictionIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, mymu, myrate, _
                                              mySsliding, myHo, eh, myfilename, mypropguid)
            TransferLinkFrictionIsolatorProperties = True
        End If
    End Function

    ''' <summary>
    ''' Rubber isolator: same argument list as the damper helper, through GetRubberIsolator and
    ''' SetRubberIsolator.
    ''' </summary>
    Private Function TransferLinkRubberIsolatorProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myce(5) As Double
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkRubberIsolatorProperties = False
        ret = myInputModel.PropLink.GetRubberIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetRubberIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)
            TransferLinkRubberIsolatorProperties = True
        End If
    End Function

    ''' <summary>
    ''' TC friction isolator has the longest list here: thirteen six-entry arrays, six scalars, the
    ''' file name and the GUID, all passed back in the order the getter returned them.
    ''' </summary>
    Private Function TransferLinkTCFrictionIsolatorProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim mycj(5) As Double
        Dim mysj(5) As Double
        Dim myce(5) As Double
        Dim mymu1(5) As Double
        Dim mymu2(5) As Double
        Dim myrate(5) As Double
        Dim myangleac(5) As Double
        Dim myangleuc(5) As Double
        Dim mydisp1 As Double
        Dim mydisp2 As Double
        Dim myheight As Double
        Dim myAbegin As Double
        Dim myRbegin As Double
        Dim myRend As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkTCFrictionIsolatorProperties = False
        ret = myInputModel.PropLink.GetTCFrictionIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, mymu1, mymu2, myrate, _
                                              myangleac, myangleuc, mydisp1, mydisp2, _
                                              myheight, myAbegin, myRbegin, myRend, myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetTCFrictionIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, mycj, mysj, myce, mymu1, mymu2, myrate, _
                                              myangleac, myangleuc, mydisp1, mydisp2, _
                                              myheight, myAbegin, myRbegin, myRend, myfilename, mypropguid)
            TransferLinkTCFrictionIsolatorProperties = True
        End If
    End Function

    ''' <summary>
    ''' Linear link: myK and myC are declared without bounds, so GetLinear sizes them. There is no
    ''' coupling array in this layout. The isNonLinear and nlCase flags are copied as read.
    ''' </summary>
    Private Function TransferLinkLinearProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myK() As Double
        Dim myC() As Double
        Dim myW As Double
        Dim myM As Double
        Dim isNonLinear As Boolean
        Dim nlCase As Boolean
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkLinearProperties = False

        ret = myInputModel.PropLink.GetLinear(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myK, myC, myW, myM, isNonLinear, nlCase, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetLinear(MyName, _
                                                   myDirectionAvailable, _
                                                   myNonLinearAvailable, _
                                                   myK, myC, myW, myM, isNonLinear, nlCase, _
                                                   myfilename, mypropguid)
            TransferLinkLinearProperties = True
        End If
    End Function

    ''' <summary>
    ''' Multi-linear elastic link: mydUi and myFi are sized by the getter and carry the curve
    ''' points. Together with weight and mass they go unchanged to SetMultiLinearElastic.
    ''' </summary>
    Private Function TransferLinkMultilinearElasticProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim mydUi() As Double
        Dim myFi() As Double
        Dim myW As Double
        Dim myM As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkMultilinearElasticProperties = False

        ret = myInputModel.PropLink.GetMultiLinearElastic(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              mydUi, myFi, myW, myM, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetMultiLinearElastic(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              mydUi, myFi, myW, myM, _
                                              myfilename, mypropguid)
            TransferLinkMultilinearElasticProperties = True
        End If
    End Function

    ''' <summary>
    ''' Multi-linear plastic link: argument layout identical to the elastic helper, through
    ''' GetMultiLinearPlastic and SetMultiLinearPlastic.
    ''' </summary>
    Private Function TransferLinkMultilinearPlasticProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim mydUi() As Double
        Dim myFi() As Double
        Dim myW As Double
        Dim myM As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkMultilinearPlasticProperties = False

        ret = myInputModel.PropLink.GetMultiLinearPlastic(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              mydUi, myFi, myW, myM, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetMultiLinearPlastic(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              mydUi, myFi, myW, myM, _
                                              myfilename, mypropguid)
            TransferLinkMultilinearPlasticProperties = True
        End If
    End Function

    ''' <summary>
    ''' Plastic Wen link: six per-direction arrays follow the three flag arrays, then weight, mass,
    ''' file name and GUID, all copied positionally.
    ''' </summary>
    Private Function TransferLinkPlasticWenProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myK(5) As Double
        Dim myC(5) As Double
        Dim myFy(5) As Double
        Dim myRy(5) As Double
        Dim myalpha(5) As Double
        Dim mybeta(5) As Double
        Dim myW As Double
        Dim myM As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkPlasticWenProperties = False

        ret = myInputModel.PropLink.GetPlasticWen(MyName, _
                                                  myDirectionAvailable, _
                                                  myNonLinearAvailable, _
                                                  myCouplingAvailable, _
                                                  myK, myC, myFy, myRy, myalpha, mybeta, _
                                                  myW, myM, _
                                                  myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetPlasticWen(MyName, _
                                                  myDirectionAvailable, _
                                                  myNonLinearAvailable, _
                                                  myCouplingAvailable, _
                                                  myK, myC, myFy, myRy, myalpha, mybeta, _
                                                  myW, myM, _
                                                  myfilename, mypropguid)
            TransferLinkPlasticWenProperties = True
        End If
    End Function

    Private Function TransferLinkTriplePendulumIsolatorProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myJ1(5) As Double
        Dim myJ2(5) As Double
        Dim myhgnonpd As Double
        Dim mynet As Double
        Dim myDy(3) As Double
        Dim myFy(3) As Double
        Dim myR1(3) As Double
        Dim mymu(3) As Double
        Dim myHt(3) As Double
        Dim myHo(3) As Double
        Dim myslid1 As Double
        Dim myslid2 As Double
        Dim myheight1 As Double
        Dim myheight2 As Double
        Dim myfilename As String
        Dim mypropguid As String
        TransferLinkTriplePendulumIsolatorProperties = False

        ret = myInputModel.PropLink.GetTriplePendulumIsolator(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myJ1, myJ2, myhgnonpd, mynet, _
                                              myDy, myFy, myR1, mymu, myHt, myHo, _
                                              myslid1, myslid2, myheight1, myheight2, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            TransferLinkTriplePendulumIsolatorProperties = True
        End If
    End Function

    Private Function TransferLinkHighDampingIsolatorProperties(ByVal MyName As String) As Boolean
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myK1(5) As Double
        Dim myK2(5) As Double
        Dim myDy(3) As Double
        Dim myFy(3) As Double
        Dim myR1(3) As Double
        Dim mymu(3) As Double
        Dim myHt(3) As Double
        Dim myHo(3) As Double
        TransferLinkHighDampingIsolatorProperties = False

        Return TransferLinkHighDampingIsolatorProperties
    End Function

    ''' <summary>
    ''' Bilinear damper: myK1, myCe, myCc, mymy, myvlim and myakrp are six-entry arrays filled by
    ''' the getter and handed back unchanged, followed by the same two scalars as the damper helper.
    ''' </summary>
    Private Function TransferLinkDamperBilinearProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myK1(5) As Double
        Dim myCe(5) As Double
        Dim myCc(5) As Double
        Dim mymy(5) As Double
        Dim myvlim(5) As Double
        Dim myakrp(5) As Double
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String
        TransferLinkDamperBilinearProperties = False

        ret = myInputModel.PropLink.GetDamperBilinear(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myK1, myCe, myCc, mymy, myvlim, myakrp, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetDamperBilinear(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myK1, myCe, myCc, mymy, myvlim, myakrp, _
                                              myDJ2, myDJ3, _
                                              myfilename, mypropguid)

            TransferLinkDamperBilinearProperties = True
        End If
    End Function

    ''' <summary>
    ''' Friction-spring damper: mysat is the only Integer array among the per-direction values.
    ''' Every array and scalar is passed back in the order GetDamperFrictionSpring returned them.
    ''' </summary>
    Private Function TransferLinkDamperFrictionSpringProperties(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myDirectionAvailable(5) As Boolean
        Dim myNonLinearAvailable(5) As Boolean
        Dim myCouplingAvailable(5) As Boolean
        Dim myce(5) As Double
        Dim mycc(5) As Double
        Dim myvc(5) As Double
        Dim myWc(5) As Double
        Dim mycs(5) As Double
        Dim mysbi(5) As Double
        Dim mysnl(5) As Double
        Dim mysat(5) As Integer
        Dim myDJ2 As Double
        Dim myDJ3 As Double
        Dim myfilename As String
        Dim mypropguid As String

        TransferLinkDamperFrictionSpringProperties = False
        ret = myInputModel.PropLink.GetDamperFrictionSpring(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myce, mycc, myvc, myWc, mycs, mysbi, mysnl, _
                                              mysat, myDJ2, myDJ3, myfilename, mypropguid)

        If (ret = 0) Then
            ret = myOutputModel.PropLink.SetDamperFrictionSpring(MyName, _
                                              myDirectionAvailable, _
                                              myNonLinearAvailable, _
                                              myCouplingAvailable, _
                                              myce, mycc, myvc, myWc, mycs, mysbi, mysnl, _
                                              mysat, myDJ2, myDJ3, myfilename, mypropguid)

            TransferLinkDamperFrictionSpringProperties = True
        End If
    End Function

    ''' <summary>
    ''' Copies area properties by the integer type that GetTypeOAPI returns. The values 1, 2 and 3
    ''' go to the shell, plane and asolid helpers, and any other value is skipped.
    ''' </summary>
    Private Sub TransferAreaProperties()
        Dim myName() As String
        Dim nCount As Integer
        Dim ret As Integer

        nCount = 0
        ReDim myName(-1)

        ' get Area property names
        ret = myInputModel.PropArea.GetNameList(nCount, myName)

        'The list of area property names should now contain your property.  To get the property
        'you need to determine the type of property
        For i = 0 To nCount - 1
            Dim propType As Integer
            ret = myInputModel.PropArea.GetTypeOAPI(myName(i), propType)

            ' propType is declared inside the loop and compared as a plain Integer, not as an
            ' enum.
            Select Case propType
                Case 1
                    TransferAreaShellProperties(myName(i))
                Case 2
                    TransferAreaPlaneProperties(myName(i))
                Case 3
                    TransferAreaAsolidProperties(myName(i))
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Each input shell property becomes two output properties, a slab and a wall, both built from
    ''' the same shell type, material and thickness. TransferAreaSectionPropertyAssignments later
    ''' picks one by suffix. For example, "Deck" yields "Deck_Slab" and "Deck_Wall". Returns True
    ''' when GetShell_1 succeeded.
    ''' </summary>
    Private Function TransferAreaShellProperties(ByVal MyName As String) As Boolean
        'set initial values
        TransferAreaShellProperties = False
        Dim ret As Integer

        'get the shell section data from input file
        Dim IsOrthotropic As Boolean
        Dim numLayers As Integer
        Dim myMat As String
        Dim myMatAngle As Double
        Dim myThickness As Double
        Dim myBendThickness As Double
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGuid As String

        ' Only myMat and myThickness reach the output. The angle, bending thickness, orthotropic
        ' flag, color, notes and GUID are read but not passed to either setter.
        ret = myInputModel.PropArea.GetShell_1(MyName, numLayers, IsOrthotropic, myMat, myMatAngle, myThickness, myBendThickness, myColor, myNotes, myGuid)

        Dim myShellType As ETABSv17.eShellType
        ' numLayers is mapped to an ETABSv17 shell type by value: 1 ShellThin, 2 ShellThick, 3
        ' PlateThin, 4 PlateThick, 5 Membrane, 6 Layered. Any other value leaves myShellType at
        ' its default. The mapping runs even when the read failed, but its result is used only
        ' when ret is 0.
        Select Case (numLayers)
            Case 1
                myShellType = ETABSv17.eShellType.ShellThin
            Case 2
                myShellType = ETABSv17.eShellType.ShellThick
            Case 3
                myShellType = ETABSv17.eShellType.PlateThin
            Case 4
                myShellType = ETABSv17.eShellType.PlateThick
            Case 5
                myShellType = ETABSv17.eShellType.Membrane
            Case 6
                myShellType = ETABSv17.eShellType.Layered
        End Select
        ' Both names are declared outside the If so the two setters and the layer calls below
        ' share the same strings.
        Dim SlabName, WallName As String
        If ret = 0 Then
            'Transfer to ETABS
            SlabName = MyName & "_Slab"
            WallName = MyName & "_Wall"

            ' The slab is created first and the wall second. Both get the mapped shell type, the
            ' input material and thickness, and the same trailing arguments.
            ret = myOutputModel.PropArea.SetSlab(SlabName, ETABSv17.eSlabType.Slab, myShellType, myMat, myThickness, -1, "", "")
            ret = myOutputModel.PropArea.SetWall(WallName, ETABSv17.eWallPropType.Specified, myShellType, myMat, myThickness, -1, "", "")

            'fix shell layer data
            Dim nLayers As Integer
            Dim layerNames() As String
            Dim layerThicknesses() As Double
            Dim layerAngles() As Double
            Dim layerMats() As Integer
            Dim layerPats() As Integer
            Dim layerMatAngs() As String
            Dim layerSFs() As Double
            Dim layerWPCs() As Integer
            Dim layerWPD() As Integer
            Dim layerS12() As Integer

            'get the layers
            If myShellType = ETABSv17.eShellType.Layered Then
                ' Layer data is read once, under the input's name, and written to both output
                ' copies, so the slab and the wall end up with identical layer tables. This runs
                ' only for the Layered shell type.
                ret = myInputModel.PropArea.GetShellLayer_1(MyName, nLayers, layerNames, layerThicknesses, layerAngles, _
                                                        layerMats, layerPats, layerMatAngs, layerSFs, layerWPCs, layerWPD, layerS12)


                ret = myOutputModel.PropArea.SetShellLayer_1(SlabName, nLayers, layerNames, layerThicknesses, layerAngles, _
                                                        layerMats, layerPats, layerMatAngs, layerSFs, layerWPCs, layerWPD, layerS12)

                ret = myOutputModel.PropArea.SetShellLayer_1(WallName, nLayers, layerNames, layerThicknesses, layerAngles, _
                                                        layerMats, layerPats, layerMatAngs, layerSFs, layerWPCs, layerWPD, layerS12)

            End If

            TransferAreaShellProperties = True
        End If

    End Function

    ''' <summary>
    ''' Each plane property becomes a Membrane slab and a Membrane wall named with the _Slab and
    ''' _Wall suffixes, using the input material and thickness. Stiffness, angle, the incompatible
    ''' flag, color, notes and GUID are read but not written. For example, "P1" produces "P1_Slab"
    ''' and "P1_Wall".
    ''' </summary>
    Private Function TransferAreaPlaneProperties(ByVal MyName As String) As Boolean
        'set initial values
        TransferAreaPlaneProperties = False
        Dim ret As Integer

        'get the plane section data from input file
        Dim stiffness As Integer
        Dim myMat As String
        Dim myMatAngle As Double
        Dim myThickness As Double
        Dim myIncompatible As Boolean
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGuid As String

        ret = myInputModel.PropArea.GetPlane(MyName, stiffness, myMat, myMatAngle, myThickness, myIncompatible, myColor, myNotes, myGuid)

        If ret = 0 Then
            'Transfer to ETABS
            ret = myOutputModel.PropArea.SetSlab(MyName & "_Slab", ETABSv17.eSlabType.Slab, ETABSv17.eShellType.Membrane, myMat, myThickness, -1, "", "")
            ret = myOutputModel.PropArea.SetWall(MyName & "_Wall", ETABSv17.eWallPropType.Specified, ETABSv17.eShellType.Membrane, myMat, myThickness, -1, "", "")

            TransferAreaPlaneProperties = True
        End If

    End Function

    Private Function TransferAreaAsolidProperties(ByVal MyName As String) As Boolean
        'set initial values
        TransferAreaAsolidProperties = False
        Dim ret As Integer

        'get the asolid section data from input file
        Dim myMat As String
        Dim myMatAngle As Double
        Dim myArc As Double
        Dim myIncompatible As Boolean
        Dim myCSys As String
        Dim myColor As Integer
        Dim myNotes As String
        Dim myGuid As String

        ret = myInputModel.PropArea.GetAsolid(MyName, myMat, myMatAngle, myArc, myIncompatible, myCSys, myColor, myNotes, myGuid)

        If ret = 0 Then
            TransferAreaAsolidProperties = True
        End If

    End Function

    ''' <summary>
    ''' Adds each load pattern to the output with its input name and type. A pattern is created only
    ''' when its type can be read. If the self-weight multiplier cannot be read, 0 is used instead.
    ''' The trailing True is passed for every pattern.
    ''' </summary>
    Private Sub TransferLoadPatterns()
        Dim ret As Integer
        Dim number As Integer
        Dim lp() As String
        Dim retType As Integer

        ' The GetNameList return code is not checked. With no patterns, number stays 0 and nothing
        ' is added.
        ret = myInputModel.LoadPatterns.GetNameList(number, lp)
        Dim myLoadType As SAP2000v1.eLoadPatternType
        Dim mySWmul As Double


        For i = 0 To number - 1
            ' A pattern whose type cannot be read is not created.
            retType = myInputModel.LoadPatterns.GetLoadType(lp(i), myLoadType)
            ' The multiplier is read even when the type read fails. mySWmul is declared outside
            ' the loop, so after a failed read it still holds the previous pattern's value, but
            ' that branch passes 0 rather than mySWmul. Example: "DEAD" with multiplier 1 becomes
            ' Add("DEAD", type, 1, True), and with a failed multiplier read becomes Add("DEAD",
            ' type, 0, True).
            Dim ret1 As Integer = myInputModel.LoadPatterns.GetSelfWTMultiplier(lp(i), mySWmul)
            If retType = 0 Then
                If ret1 = 0 Then
                    ret = myOutputModel.LoadPatterns.Add(lp(i), myLoadType, mySWmul, True)
                Else
                    ret = myOutputModel.LoadPatterns.Add(lp(i), myLoadType, 0, True)
                End If
            End If
        Next
    End Sub

    '
    '   Object Transfer Functions
    '

    Private Sub TransferObjects()
        ' Objects are created in the order points, frames, links, areas. Frames, links and areas
        ' are added by their point names, so every point must already exist in the output under
        ' its input name. NumberNames and MyName are reused, and each GetNameList call overwrites
        ' them.
        Dim NumberNames As Integer
        Dim MyName() As String

        'Transfer the points.
        myInputModel.PointObj.GetNameList(NumberNames, MyName)
        ' Points are added one at a time, in the order the input lists them.
        For i = 0 To NumberNames - 1
            TransferPoint(MyName(i))
        Next

        'Transfer the objects.

        'Lines
        myInputModel.FrameObj.GetNameList(NumberNames, MyName)
        ' Frames are added after all points, each between the two points the input names as its
        ' ends.
        For i = 0 To NumberNames - 1
            TransferLine(MyName(i))
        Next

        'Links
        myInputModel.LinkObj.GetNameList(NumberNames, MyName)
        ' Links follow frames. A link whose ends are not yet in the output cannot be placed, so it
        ' must come after the points.
        For i = 0 To NumberNames - 1
            TransferLink(MyName(i))
        Next

        ' Areas come last. Each is given a placeholder property here and gets its real one during
        ' TransferAssignments.
        myInputModel.AreaObj.GetNameList(NumberNames, MyName)
        For i = 0 To NumberNames - 1
            TransferArea(MyName(i))
        Next
    End Sub

    ''' <summary>
    ''' Adds a point at the input's Cartesian coordinates and asks for the input name as the user
    ''' name. AddCartesian reports the name it actually gave in outName. A different name is shown
    ''' at once in a message box, because later frame, link and area creation look points up by
    ''' their input names.
    ''' </summary>
    Private Function TransferPoint(ByVal MyName As String) As Boolean
        Dim ret As Integer
        TransferPoint = False
        Dim outName As String
        Dim x As Double
        Dim y As Double
        Dim z As Double

        ret = myInputModel.PointObj.GetCoordCartesian(MyName, x, y, z)
        If ret = 0 Then
            ret = myOutputModel.PointObj.AddCartesian(x, y, z, outName, MyName)
            TransferPoint = True
        End If
        ' Here ret holds AddCartesian's code when the coordinate read succeeded, or
        ' GetCoordCartesian's nonzero code when it failed, in which case the name check is
        ' skipped. Each renamed point raises its own message box.
        If ret = 0 Then
            If Not (globalUtil.StrCompX(outName, MyName)) Then
                MsgBox("A point name was changed!")
            End If
        End If
    End Function

    ''' <summary>
    ''' Adds a frame between the input's two end point names. GetSection's return code is kept in
    ''' noMat. When it is nonzero, the frame is added with an empty section name rather than
    ''' whatever mySection held. A rename adds a line to errorString, for example "Frame 12 has been
    ''' renamed to 5". Returns True when GetPoints succeeded.
    ''' </summary>
    Private Function TransferLine(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim mySection As String
        Dim myMat As String
        Dim noMat As Integer = -1
        TransferLine = False

        Dim Pt1, Pt2 As String
        Dim outName As String
        ' Pt1 and Pt2 are input point names, and AddByPoint looks them up among the points
        ' TransferPoint created. This is why a renamed point would leave frames unplaced.
        ret = myInputModel.FrameObj.GetPoints(MyName, Pt1, Pt2)
        noMat = myInputModel.FrameObj.GetSection(MyName, mySection, myMat)

        If ret = 0 Then
            If noMat = 0 Then
                ' The section named here must already exist, so frame sections are transferred
                ' before objects.
                myOutputModel.FrameObj.AddByPoint(Pt1, Pt2, outName, mySection, MyName)
            Else
                myOutputModel.FrameObj.AddByPoint(Pt1, Pt2, outName, "", MyName)
            End If
            If Not (globalUtil.StrCompX(outName, MyName)) Then
                errorString = errorString & "Frame " & MyName & " has been renamed to " & outName & " " & Environment.NewLine
            End If
            TransferLine = True
        End If
    End Function

    ''' <summary>
    ''' Adds a link between the input's two end point names, with the property name GetProperty
    ''' returned. bDef is the StrCompX result for the two end names and is passed as AddByPoint's
    ''' fourth argument. A rename adds a "Link ... has been renamed to ..." line to errorString.
    ''' </summary>
    Private Function TransferLink(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim mySection As String
        Dim noMat As Integer = -1
        TransferLink = False

        Dim Pt1, Pt2 As String
        Dim outName As String
        Dim bDef As Boolean
        ' Like frames, links are placed by the input's point names, so they depend on
        ' TransferPoint having kept those names.
        ret = myInputModel.LinkObj.GetPoints(MyName, Pt1, Pt2)
        bDef = globalUtil.StrCompX(Pt1, Pt2)
        noMat = myInputModel.LinkObj.GetProperty(MyName, mySection)

        If ret = 0 Then
            If noMat = 0 Then
                myOutputModel.LinkObj.AddByPoint(Pt1, Pt2, outName, bDef, mySection, MyName)
            Else
                myOutputModel.LinkObj.AddByPoint(Pt1, Pt2, outName, bDef, mySection, MyName)
            End If
            If Not (globalUtil.StrCompX(outName, MyName)) Then
                errorString = errorString & "Link " & MyName & " has been renamed to " & outName & " " & Environment.NewLine
            End If
            TransferLink = True
        End If
    End Function

    ''' <summary>
    ''' Adds an area through its ordered list of point names, using the input name as the user name
    ''' and a placeholder section. Once the output has created the area and can report its design
    ''' orientation, TransferAreaSectionPropertyAssignments replaces the placeholder. Returns True
    ''' when GetPoints succeeded.
    ''' </summary>
    Private Function TransferArea(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numPoints As Integer
        Dim myPointNames() As String
        Dim outName As String

        'temp setting, will change below
        Dim mySection As String = "Default"
        TransferArea = False

        ' numPoints and myPointNames come back together and go to AddByPoint unchanged, which
        ' keeps the corner order and so the area's orientation.
        ret = myInputModel.AreaObj.GetPoints(MyName, numPoints, myPointNames)

        If ret = 0 Then
            ret = myOutputModel.AreaObj.AddByPoint(numPoints, myPointNames, outName, mySection, MyName)
            TransferArea = True
        End If


    End Function

    '
    '   Object Data Transfer Functions
    '

    Private Sub TransferAssignments()
        ' Assignment groups run after TransferObjects, so every target name exists, and after
        ' TransferLoadPatterns, so every load pattern name exists. Within each object kind, plain
        ' assignments run before loads. Each group reads its own name list from the input again.
        TransferPointAssignments()
        TransferPointLoadAssignments()
        TransferLineAssignments()
        TransferLineLoadAssignments()
        TransferLinkAssignments()
        TransferLinkLoadAssignments()
        TransferAreaAssignments()
        TransferAreaLoadAssignments()
    End Sub

    ''' <summary>
    ''' Runs six independent helpers for each point in the order listed above. A failure in one
    ''' helper does not stop the others for that point or for later points.
    ''' </summary>
    Private Sub TransferPointAssignments()
        'Transfer assignments in the following order:
        'Mass
        'Panel zones
        'Restraints
        'Selection
        'Special Point
        'Spring

        Dim NumberNames As Integer
        Dim MyName() As String
        ' Names come from the input model. Since points are created with their input names, the
        ' same names address the output points.
        myInputModel.PointObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferPointMassAssignments(MyName(i))
            TransferPointPanelZoneAssignments(MyName(i))
            TransferPointRestraintAssignments(MyName(i))
            TransferPointSelectedAssignments(MyName(i))
            TransferPointSpecialAssignments(MyName(i))
            TransferPointSpringCoupledAssignments(MyName(i))
        Next
    End Sub

    ''' <summary>
    ''' Copies a point's mass array, sized by GetMass, to the output with the Objects item type, so
    ''' only that point is changed.
    ''' </summary>
    Private Function TransferPointMassAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim mass() As Double

        TransferPointMassAssignments = False
        ret = myInputModel.PointObj.GetMass(MyName, mass)
        If ret = 0 Then
            ret = myOutputModel.PointObj.SetMass(MyName, mass, ETABSv17.eItemType.Objects, True, False)
            TransferPointMassAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies panel zone data. All eight values after the name are passed in the order GetPanelZone
    ''' returned them, with the Objects item type added at the end.
    ''' </summary>
    Private Function TransferPointPanelZoneAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim active As Integer
        Dim Tdepth As Double
        Dim k1 As Double
        Dim k2 As Double
        Dim FileName As String = ""
        Dim Propertysource As Integer
        Dim PropName As Integer
        Dim FDamper As Double


        TransferPointPanelZoneAssignments = False
        ret = myInputModel.PointObj.GetPanelZone(MyName, active, Tdepth, k1, k2, FileName, Propertysource, PropName, FDamper)
        If ret = 0 Then
            ret = myOutputModel.PointObj.SetPanelZone(MyName, active, Tdepth, k1, k2, FileName, Propertysource, PropName, FDamper, ETABSv17.eItemType.Objects)
            TransferPointPanelZoneAssignments = True
        End If
    End Function

    ''' <summary>
    ''' The restraint flag array from GetRestraint goes unchanged to SetRestraint, keeping each
    ''' flag's position.
    ''' </summary>
    Private Function TransferPointRestraintAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim restraints() As Boolean

        TransferPointRestraintAssignments = False
        ret = myInputModel.PointObj.GetRestraint(MyName, restraints)
        If ret = 0 Then
            ret = myOutputModel.PointObj.SetRestraint(MyName, restraints, ETABSv17.eItemType.Objects)
            TransferPointRestraintAssignments = True
        End If

    End Function

    ''' <summary>
    ''' The selection state is copied as well, so points selected in the input are also selected in
    ''' the output.
    ''' </summary>
    Private Function TransferPointSelectedAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim selected As Boolean

        TransferPointSelectedAssignments = False
        ret = myInputModel.PointObj.GetSelected(MyName, selected)
        If ret = 0 Then
            ret = myOutputModel.PointObj.SetSelected(MyName, selected, ETABSv17.eItemType.Objects)
            TransferPointSelectedAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies the special-point flag for one point with the Objects item type.
    ''' </summary>
    Private Function TransferPointSpecialAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim specialPoint As Boolean

        TransferPointSpecialAssignments = False
        ret = myInputModel.PointObj.GetSpecialPoint(MyName, specialPoint)
        If ret = 0 Then
            ret = myOutputModel.PointObj.SetSpecialPoint(MyName, specialPoint, ETABSv17.eItemType.Objects)
            TransferPointSpecialAssignments = True
        End If

    End Function

    ''' <summary>
    ''' IsSpringCoupled chooses the pair of calls. Coupled springs use GetSpringCoupled and
    ''' SetSpringCoupled; otherwise GetSpring and SetSpring. Returns True once the coupling query
    ''' succeeds, even if the spring read or write that follows fails. For example, a point without
    ''' coupled springs goes through GetSpring.
    ''' </summary>
    Private Function TransferPointSpringCoupledAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim hasCoupledSprings As Boolean
        Dim mySpringArray() As Double

        TransferPointSpringCoupledAssignments = False
        ret = myInputModel.PointObj.IsSpringCoupled(MyName, hasCoupledSprings)
        If ret = 0 Then
            If hasCoupledSprings Then
                ret = myInputModel.PointObj.GetSpringCoupled(MyName, mySpringArray)
                If ret = 0 Then
                    ret = myOutputModel.PointObj.SetSpringCoupled(MyName, mySpringArray, ETABSv17.eItemType.Objects, True, False)
                End If
            Else
                ret = myInputModel.PointObj.GetSpring(MyName, mySpringArray)
                If ret = 0 Then
                    ret = myOutputModel.PointObj.SetSpring(MyName, mySpringArray, ETABSv17.eItemType.Objects, True, False)
                End If
            End If
            TransferPointSpringCoupledAssignments = True
        End If

    End Function

    ''' <summary>
    ''' For each point, displacement loads are transferred first, then force loads.
    ''' </summary>
    Private Sub TransferPointLoadAssignments()
        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.PointObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferPointLoadDisplAssignments(MyName(i))
            TransferPointLoadForceAssignments(MyName(i))
        Next
    End Sub

    ''' <summary>
    ''' GetLoadDispl returns parallel arrays with one entry per load item on this point. Each item
    ''' is repacked into a six-entry array in the order u1, u2, u3, r1, r2, r3 and written with its
    ''' own pattern and coordinate system. PointName and LCStep are read but not used.
    ''' </summary>
    Private Function TransferPointLoadDisplAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numberItems As Integer
        Dim PointName() As String
        Dim LoadPat() As String
        Dim LCStep() As Integer
        Dim CSys() As String
        Dim Myu1() As Double
        Dim Myu2() As Double
        Dim Myu3() As Double
        Dim MyR1() As Double
        Dim MyR2() As Double
        Dim MyR3() As Double

        TransferPointLoadDisplAssignments = False
        ret = myInputModel.PointObj.GetLoadDispl(MyName, numberItems, PointName, LoadPat, LCStep, CSys, Myu1, Myu2, Myu3, MyR1, MyR2, MyR3, SAP2000v1.eItemType.Objects)
        If ret = 0 Then
            Dim myValue() As Double
            For j = 0 To numberItems - 1
                ' ReDim inside the loop gives each call its own array. Example: items (DEAD,
                ' Global) and (LIVE, Global) on one point produce two SetLoadDispl calls, one for
                ' each pattern. With zero items the loop is skipped and True is still returned.
                ReDim myValue(5)
                myValue(0) = Myu1(j)
                myValue(1) = Myu2(j)
                myValue(2) = Myu3(j)
                myValue(3) = MyR1(j)
                myValue(4) = MyR2(j)
                myValue(5) = MyR3(j)
                ' The False argument leaves existing loads in place, so several items on the same
                ' point are all kept.
                ret = myOutputModel.PointObj.SetLoadDispl(MyName, LoadPat(j), myValue, False, CSys(j), ETABSv17.eItemType.Objects)
            Next
            TransferPointLoadDisplAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Same scheme as the displacement helper, using the force components F1, F2, F3 and the
    ''' moments M1, M2, M3 as entries 0 to 5.
    ''' </summary>
    Private Function TransferPointLoadForceAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numberItems As Integer
        Dim PointName() As String
        Dim LoadPat() As String
        Dim LCStep() As Integer
        Dim CSys() As String
        Dim MyF1() As Double
        Dim MyF2() As Double
        Dim MyF3() As Double
        Dim MyM1() As Double
        Dim MyM2() As Double
        Dim MyM3() As Double

        TransferPointLoadForceAssignments = False
        ret = myInputModel.PointObj.GetLoadForce(MyName, numberItems, PointName, LoadPat, LCStep, CSys, MyF1, MyF2, MyF3, MyM1, MyM2, MyM3, SAP2000v1.eItemType.Objects)

        If ret = 0 Then
            Dim myValue() As Double
            For j = 0 To numberItems - 1
                ReDim myValue(5)
                myValue(0) = MyF1(j)
                myValue(1) = MyF2(j)
                myValue(2) = MyF3(j)
                myValue(3) = MyM1(j)
                myValue(4) = MyM2(j)
                myValue(5) = MyM3(j)
                ret = myOutputModel.PointObj.SetLoadForce(MyName, LoadPat(j), myValue, False, CSys(j), ETABSv17.eItemType.Objects)
            Next
            TransferPointLoadForceAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Runs ten helpers for each frame in the order listed above. Each copies one kind of
    ''' assignment by frame name, and they do not depend on each other's results.
    ''' </summary>
    Private Sub TransferLineAssignments()
        'Assign frame property modifiers
        'Set line end releases
        'Set line end offset
        'Set insertation point
        'Set output stations
        'Set the angle for the local axes
        'Set Tension/Compression Limits for the beamlines
        'Set frame springs
        'Set frame line mass
        'Set the material for the frame

        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.FrameObj.GetNameList(NumberNames, MyName)
        For i = 0 To NumberNames - 1
            TransferLineModifierAssignments(MyName(i))
            TransferLineReleasesAssignments(MyName(i))
            TransferLineEndLengthOffsetAssignments(MyName(i))
            TransferLineInsertionPointAssignments(MyName(i))
            TransferLineOutputStationsAssignments(MyName(i))
            TransferLineLocalAxesAssignments(MyName(i))
            TransferLineTCLimitsAssignments(MyName(i))
            TransferLineSpringAssignments(MyName(i))
            TransferLineMassAssignments(MyName(i))
            TransferLineMaterialOverwriteAssignments(MyName(i))
        Next
    End Sub

    ''' <summary>
    ''' The eight-entry array is preallocated. GetModifiers fills it and the same eight values are
    ''' written to the frame with the Objects item type.
    ''' </summary>
    Private Function TransferLineModifierAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myValue(7) As Double

        TransferLineModifierAssignments = False
        ret = myInputModel.FrameObj.GetModifiers(MyName, myValue)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetModifiers(MyName, myValue, ETABSv17.eItemType.Objects)
            TransferLineModifierAssignments = True
        End If

    End Function

    ''' <summary>
    ''' ii and jj hold the release flags for the start and end of the frame. StartValue and EndValue
    ''' hold six values each. All four arrays go to SetReleases unchanged.
    ''' </summary>
    Private Function TransferLineReleasesAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim ii() As Boolean = New Boolean(5) {}
        Dim jj() As Boolean = New Boolean(5) {}
        Dim StartValue() As Double = New Double(5) {}
        Dim EndValue() As Double = New Double(5) {}

        TransferLineReleasesAssignments = False
        ret = myInputModel.FrameObj.GetReleases(MyName, ii, jj, StartValue, EndValue)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetReleases(MyName, ii, jj, StartValue, EndValue, ETABSv17.eItemType.Objects)
            TransferLineReleasesAssignments = True
        End If

    End Function

    ''' <summary>
    ''' The auto-offset flag, the two end offsets and rZ are copied in the order GetEndLengthOffset
    ''' returns them.
    ''' </summary>
    Private Function TransferLineEndLengthOffsetAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim autoOffset As Boolean
        Dim iOffset As Double
        Dim jOffset As Double
        Dim rZ As Double

        TransferLineEndLengthOffsetAssignments = False
        ret = myInputModel.FrameObj.GetEndLengthOffset(MyName, autoOffset, iOffset, jOffset, rZ)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetEndLengthOffset(MyName, autoOffset, iOffset, jOffset, rZ, ETABSv17.eItemType.Objects)
            TransferLineEndLengthOffsetAssignments = True
        End If

    End Function

    ''' <summary>
    ''' The cardinal point, the two flags, the two three-entry arrays and xSys are copied
    ''' positionally to SetInsertionPoint.
    ''' </summary>
    Private Function TransferLineInsertionPointAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim cardinalPoint As Integer
        Dim midThickness As Boolean
        Dim setModelIns As Boolean
        Dim CSys(2) As Double
        Dim off(2) As Double
        Dim xSys As String

        TransferLineInsertionPointAssignments = False
        ret = myInputModel.FrameObj.GetInsertionPoint(MyName, cardinalPoint, midThickness, setModelIns, CSys, off, xSys)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetInsertionPoint(MyName, cardinalPoint, midThickness, setModelIns, CSys, off, xSys, ETABSv17.eItemType.Objects)
            TransferLineInsertionPointAssignments = True
        End If

    End Function

    ''' <summary>
    ''' The station type, minimum station value, auto-mesh value and the two flags are copied
    ''' unchanged.
    ''' </summary>
    Private Function TransferLineOutputStationsAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim stationType As Integer
        Dim minNumSta As Double
        Dim autoMesh As Integer
        Dim autoLocAdd As Boolean
        Dim autolocSamp As Boolean

        TransferLineOutputStationsAssignments = False
        ret = myInputModel.FrameObj.GetOutputStations(MyName, stationType, minNumSta, autoMesh, autoLocAdd, autolocSamp)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetOutputStations(MyName, stationType, minNumSta, autoMesh, autoLocAdd, autolocSamp, ETABSv17.eItemType.Objects)
            TransferLineOutputStationsAssignments = True
        End If

    End Function

    ''' <summary>
    ''' GetLocalAxes returns the angle and an advanced flag. SetLocalAxes takes only the angle, so
    ''' the advanced flag does not reach the output.
    ''' </summary>
    Private Function TransferLineLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim ang As Double
        Dim adv As Boolean

        TransferLineLocalAxesAssignments = False
        ret = myInputModel.FrameObj.GetLocalAxes(MyName, ang, adv)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetLocalAxes(MyName, ang, ETABSv17.eItemType.Objects)
            TransferLineLocalAxesAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Getter and setter take the four tension and compression limit values in the same order, so
    ''' they pass straight through.
    ''' </summary>
    Private Function TransferLineTCLimitsAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim limTens As Boolean
        Dim limComp As Boolean
        Dim tensLim As Double
        Dim CompLim As Double

        TransferLineTCLimitsAssignments = False
        ret = myInputModel.FrameObj.GetTCLimits(MyName, limTens, tensLim, limComp, CompLim)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetTCLimits(MyName, limTens, tensLim, limComp, CompLim, ETABSv17.eItemType.Objects)
            TransferLineTCLimitsAssignments = True
        End If
    End Function

    Private Function TransferLineSpringAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numberItems As Integer
        Dim springType() As Integer
        Dim KVal() As Double
        Dim simple() As Integer
        Dim LinearProp() As String
        Dim outCPS() As Integer
        Dim direction() As Integer
        Dim dist() As Double
        Dim NLKe() As Double
        Dim NLCe() As Double
        Dim NLDe() As Double
        Dim csys() As String
        Dim angle() As Double
        Dim springPropName As String
        Dim K1 As Double
        Dim K2 As Double
        Dim K3 As Double
        Dim K4 As Double
        Dim nonlinearOption As Integer
        Dim Propertysource As Integer
        Dim PropName As Integer
        Dim FileName As String = ""
        Dim SpringCardinalPt As String = ""

        TransferLineSpringAssignments = False

        Dim nameValue As Double = Val(MyName)
        ret = myInputModel.FrameObj.GetSpring(MyName, numberItems, springType, KVal, simple, LinearProp, outCPS, direction, dist, NLKe, NLCe, NLDe, csys, angle)

        ret = myOutputModel.PropLineSpring.SetLineSpringProp(springPropName, K1, K2, K3, K4, nonlinearOption, Propertysource, PropName, FileName, SpringCardinalPt)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetSpringAssignment(MyName, springPropName, ETABSv17.eItemType.Objects)
            TransferLineSpringAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies mass per length. The False argument leaves any existing mass on the frame in place.
    ''' </summary>
    Private Function TransferLineMassAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim Mass As Double
        TransferLineMassAssignments = False

        ret = myInputModel.FrameObj.GetMass(MyName, Mass)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetMass(MyName, Mass, False, ETABSv17.eItemType.Objects)
            TransferLineMassAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Copies the material overwrite name read from the input to the output frame with the Objects
    ''' item type.
    ''' </summary>
    Private Function TransferLineMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myPropName As String = ""

        TransferLineMaterialOverwriteAssignments = False

        ret = myInputModel.FrameObj.GetMaterialOverwrite(MyName, myPropName)
        If ret = 0 Then
            ret = myOutputModel.FrameObj.SetMaterialOverwrite(MyName, myPropName, ETABSv17.eItemType.Objects)
            TransferLineMaterialOverwriteAssignments = True
        End If

    End Function

    ''' <summary>
    ''' For each frame: distributed loads, then point loads, then temperature loads.
    ''' </summary>
    Private Sub TransferLineLoadAssignments()
        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.FrameObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferLineLoadDistributedAssignments(MyName(i))
            TransferLineLoadPointAssignments(MyName(i))
            TransferLineLoadTemperatureAssignments(MyName(i))
        Next
    End Sub

    ''' <summary>
    ''' Writes each distributed load item with its pattern, type, direction, absolute start and end
    ''' distances, and start and end values. RelDist is passed as False to match the absolute
    ''' distances, and rd1 and rd2 are not used. Replace is False, so several items add up. Example:
    ''' a uniform DEAD item and a trapezoidal LIVE item make two calls.
    ''' </summary>
    Private Function TransferLineLoadDistributedAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim myType() As Integer
        Dim CSys() As String
        Dim Dir() As Integer
        Dim rd1() As Double
        Dim rd2() As Double
        Dim iStr() As Double
        Dim jStr() As Double
        Dim iVal() As Double
        Dim jVal() As Double

        TransferLineLoadDistributedAssignments = False
        ret = myInputModel.FrameObj.GetLoadDistributed(MyName, noPatItems, FrameName, LoadPat, myType, CSys, Dir, rd1, rd2, iStr, jStr, iVal, jVal, SAP2000v1.eItemType.Objects)

        ' Returns False when the frame has no distributed loads, even though the read succeeded.
        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.FrameObj.SetLoadDistributed(MyName, LoadPat(j), myType(j), Dir(j), iStr(j), jStr(j), iVal(j), jVal(j), CSys(j), False, False, ETABSv17.eItemType.Objects)
            Next
            TransferLineLoadDistributedAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Point loads on frames use the absolute distance dist with RelDist False, and relDist is not
    ''' used. As with distributed loads, Replace is False, and a frame with no items returns False.
    ''' </summary>
    Private Function TransferLineLoadPointAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim myType() As Integer
        Dim CSys() As String
        Dim Dir() As Integer
        Dim relDist() As Double
        Dim dist() As Double
        Dim distVal() As Double

        TransferLineLoadPointAssignments = False
        ret = myInputModel.FrameObj.GetLoadPoint(MyName, noPatItems, FrameName, LoadPat, myType, CSys, Dir, relDist, dist, distVal, SAP2000v1.eItemType.Objects)

        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.FrameObj.SetLoadPoint(MyName, LoadPat(j), myType(j), Dir(j), dist(j), distVal(j), CSys(j), False, False, ETABSv17.eItemType.Objects)
            Next
            TransferLineLoadPointAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Each temperature item carries its pattern, type, value and pattern name. Replace is False,
    ''' so multiple items are kept.
    ''' </summary>
    Private Function TransferLineLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim FrameName() As String
        Dim LoadPat() As String
        Dim MyType() As Integer
        Dim Temperature() As Double
        Dim SectionName() As String

        TransferLineLoadTemperatureAssignments = False
        ret = myInputModel.FrameObj.GetLoadTemperature(MyName, noPatItems, FrameName, LoadPat, MyType, Temperature, SectionName, SAP2000v1.eItemType.Objects)

        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.FrameObj.SetLoadTemperature(MyName, LoadPat(j), MyType(j), Temperature(j), SectionName(j), False, ETABSv17.eItemType.Objects)
            Next
            TransferLineLoadTemperatureAssignments = True
        End If

    End Function

    ''' <summary>
    ''' For each link, copies the local axis angle and then calls the FD property helper.
    ''' </summary>
    Private Sub TransferLinkAssignments()
        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.LinkObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferLinkLocalAxisAssignments(MyName(i))
            TransferLinkPropertyFDAssignments(MyName(i))
        Next

    End Sub

    Private Sub TransferLinkLoadAssignments()
        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.LinkObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            ' With a String argument this call resolves to the Function overload of the same name,
            ' not to this parameterless Sub.
            TransferLinkLoadAssignments(MyName(i))
        Next
    End Sub

    ' Link Assignment Transfer Functions

    Private Function TransferLinkLocalAxisAssignments(ByVal MyName As String) As Boolean
        ' Copies only the link's local axis angle. The advanced flag returned with it is not
        ' passed to SetLocalAxes.
        Dim ret As Integer
        Dim myAngle As Double
        Dim myAdvanced As Boolean

        TransferLinkLocalAxisAssignments = False
        ret = myInputModel.LinkObj.GetLocalAxes(MyName, myAngle, myAdvanced)
        If ret = 0 Then
            ret = myOutputModel.LinkObj.SetLocalAxes(MyName, myAngle, ETABSv17.eItemType.Objects)
            TransferLinkLocalAxisAssignments = True
        End If
    End Function

    Private Function TransferLinkPropertyFDAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim filename As String

        TransferLinkPropertyFDAssignments = False

        ret = myInputModel.LinkObj.GetPropertyFD(MyName, filename)

    End Function

    Private Function TransferLinkLoadAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim numberItems As Integer
        Dim LinkName() As String
        Dim LoadPat() As String
        Dim CSys() As String
        Dim x() As Double
        Dim y() As Double
        Dim z() As Double
        TransferLinkLoadAssignments = False

        ret = myInputModel.LinkObj.GetLoadGravity(MyName, numberItems, LinkName, LoadPat, CSys, x, y, z, SAP2000v1.eItemType.Objects)

    End Function

    ''' <summary>
    ''' Runs six helpers for each area in the order listed above. The section property comes first
    ''' so the area holds its real property before the other assignments. A separate pass then walks
    ''' the output's area properties.
    ''' </summary>
    Private Sub TransferAreaAssignments()
        'Transfer assignments in the following order:
        'Section property
        'Stiffness Modifiers
        'Material Overwrite
        'Local axes
        'Mass
        'Edge constraint

        Dim NumberNames As Integer
        Dim MyName() As String
        ' Names come from the input. Since areas are created with their input names, these names
        ' also address the output areas.
        myInputModel.AreaObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferAreaSectionPropertyAssignments(MyName(i))
            TransferAreaStiffnessModifierAssignments(MyName(i))
            TransferAreaMaterialOverwriteAssignments(MyName(i))
            TransferAreaLocalAxesAssignments(MyName(i))
            TransferAreaMassAssignments(MyName(i))
            TransferAreaEdgeConstraintAssignments(MyName(i))
        Next

        ' Runs once every area has been assigned. Every area property name now in the output is
        ' passed to Delete, and the return codes are not checked.
        myOutputModel.PropArea.GetNameList(NumberNames, MyName)
        For i = 0 To NumberNames - 1
            myOutputModel.PropArea.Delete(MyName(i))
        Next

    End Sub

    ''' <summary>
    ''' Picks the _Wall or _Slab copy made by the shell and plane helpers, based on the output
    ''' area's design orientation. Example: an area with input property "Deck" that the output
    ''' classes as a floor gets "Deck_Slab". Any other orientation keeps the placeholder from
    ''' TransferArea. Returns True whenever the input read succeeded.
    ''' </summary>
    Private Function TransferAreaSectionPropertyAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myExtPropName As String
        TransferAreaSectionPropertyAssignments = False

        ret = myInputModel.AreaObj.GetProperty(MyName, myExtPropName)
        If ret = 0 Then
            'transfer it to ETABS
            Dim orientation As ETABSv17.eAreaDesignOrientation
            ' The orientation is read from the output model, because the choice of suffix depends
            ' on how the output classifies the area it created.
            ret = myOutputModel.AreaObj.GetDesignOrientation(MyName, orientation)

            Dim myPropName As String
            Select Case (orientation)
                Case ETABSv17.eAreaDesignOrientation.Wall
                    myPropName = myExtPropName & "_Wall"
                    ret = myOutputModel.AreaObj.SetProperty(MyName, myPropName, ETABSv17.eItemType.Objects)
                Case ETABSv17.eAreaDesignOrientation.Floor
                    myPropName = myExtPropName & "_Slab"
                    ret = myOutputModel.AreaObj.SetProperty(MyName, myPropName, ETABSv17.eItemType.Objects)
            End Select
            TransferAreaSectionPropertyAssignments = True
        End If

    End Function

    ''' <summary>
    ''' The modifier array, sized by GetModifiers, is written unchanged with the Objects item type.
    ''' </summary>
    Private Function TransferAreaStiffnessModifierAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myVal() As Double
        TransferAreaStiffnessModifierAssignments = False

        ret = myInputModel.AreaObj.GetModifiers(MyName, myVal)
        If ret = 0 Then
            ret = myOutputModel.AreaObj.SetModifiers(MyName, myVal, ETABSv17.eItemType.Objects)
            TransferAreaStiffnessModifierAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies the area's material overwrite name as read from the input.
    ''' </summary>
    Private Function TransferAreaMaterialOverwriteAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myMat As String
        TransferAreaMaterialOverwriteAssignments = False

        ret = myInputModel.AreaObj.GetMaterialOverwrite(MyName, myMat)
        If ret = 0 Then
            ret = myOutputModel.AreaObj.SetMaterialOverwrite(MyName, myMat, ETABSv17.eItemType.Objects)
            TransferAreaMaterialOverwriteAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Only the angle goes to SetLocalAxes. The advanced flag filled by GetLocalAxes is not carried
    ''' over.
    ''' </summary>
    Private Function TransferAreaLocalAxesAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myAngle As Double
        Dim myAdvanced As Boolean = False
        TransferAreaLocalAxesAssignments = False

        ret = myInputModel.AreaObj.GetLocalAxes(MyName, myAngle, myAdvanced)
        If ret = 0 Then
            ret = myOutputModel.AreaObj.SetLocalAxes(MyName, myAngle, ETABSv17.eItemType.Objects)
            TransferAreaLocalAxesAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies mass per area. The False argument leaves any existing mass on the area in place.
    ''' </summary>
    Private Function TransferAreaMassAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myPerArea As Double
        TransferAreaMassAssignments = False

        ret = myInputModel.AreaObj.GetMass(MyName, myPerArea)
        If ret = 0 Then
            ret = myOutputModel.AreaObj.SetMass(MyName, myPerArea, False, ETABSv17.eItemType.Objects)
            TransferAreaMassAssignments = True
        End If

    End Function

    ''' <summary>
    ''' Copies the edge constraint flag for one area with the Objects item type.
    ''' </summary>
    Private Function TransferAreaEdgeConstraintAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim myEdge As Boolean
        TransferAreaEdgeConstraintAssignments = False

        ret = myInputModel.AreaObj.GetEdgeConstraint(MyName, myEdge)
        If ret = 0 Then
            ret = myOutputModel.AreaObj.SetEdgeConstraint(MyName, myEdge, ETABSv17.eItemType.Objects)
            TransferAreaEdgeConstraintAssignments = True
        End If

    End Function

    Private Function TransferAreaSpringAssignments(ByVal MyName As String) As Boolean
        Dim numberItems As Integer
        Dim myType() As Integer
        Dim KVal() As Double
        Dim springType() As Integer
        Dim linkProp() As String
        Dim localOneType() As Integer
        Dim direction() As Integer
        Dim outCPS() As Integer
        Dim simple() As Boolean
        Dim dist() As Double
        Dim NLKe() As Double
        Dim NLCe() As Double
        Dim csys() As String
        Dim angles() As Double

        Dim Kx, Ky, Kz As Double
        Dim KxLine, KyLine, KzLine As Double
        Dim KxSurface, KySurface, KzSurface As Double
        Dim KzTotal As Double
        Dim minDir As Integer

        Dim Kangle() As Double
        Dim isGlobal As Boolean


        TransferAreaSpringAssignments = False

        If myInputModel.AreaObj.GetSpring(MyName, numberItems, myType, KVal, springType, linkProp, localOneType, direction, outCPS, simple, dist, NLKe, NLCe, csys, angles) = 0 Then
            Dim myAreaSpringName As String
            For j = 1 To numberItems - 1
                Select Case (springType(j))
                    Case 1
                        Select Case (direction(j))
                            Case 1
                                Select Case (Math.Abs(outCPS(j)))
                                    Case 1
                                        Kx += KVal(j)
                                    Case 2
                                        Ky += KVal(j)
                                    Case 3
                                        Kz += KVal(j)
                                End Select
                            Case 2
                                If simple(j) Then
                                    Kz -= KVal(j)
                                Else
                                    Kz += KVal(j)
                                End If
                            Case 3
                                If csys(j) = "Local" Then
                                    Kx += KVal(j) * dist(j)
                                    Ky += KVal(j) * NLKe(j)
                                    Kz += KVal(j) * NLCe(j)
                                Else
                                    myInputModel.AreaObj.GetTransformationMatrix(MyName, Kangle, isGlobal)
                                End If
                        End Select
                    Case 2
                        Select Case (direction(j))
                            Case 1
                                Select Case (outCPS(j))
                                    Case 1
                                        KxLine += KVal(j)
                                    Case 2
                                        KyLine += KVal(j)
                                    Case 3
                                        KzLine += KVal(j)
                                    Case -1
                                        KxSurface += KVal(j)
                                    Case -2
                                        KySurface += KVal(j)
                                    Case -3
                                        KzSurface += KVal(j)
                                End Select
                            Case 2
                                If simple(j) Then
                                    KzSurface += KVal(j)
                                Else
                                    KzLine += KVal(j)
                                End If
                            Case 3
                                If csys(j) = "Local" Then
                                    KxLine += KVal(j) * dist(j)
                                    KyLine += KVal(j) * NLKe(j)
                                    KzLine += KVal(j) * NLCe(j)
                                Else
                                    myInputModel.AreaObj.GetTransformationMatrix(MyName, Kangle, isGlobal)
                                End If
                        End Select
                    Case 3
                        Select Case (direction(j))
                            Case 1
                                Select Case (outCPS(j))
                                    Case 1
                                        KxSurface += KVal(j)
                                    Case 2
                                        KySurface += KVal(j)
                                    Case 3
                                        KzSurface += KVal(j)
                                    Case -1
                                        KxLine += KVal(j)
                                    Case -2
                                        KyLine += KVal(j)
                                    Case -3
                                        KzLine += KVal(j)
                                End Select
                            Case 2
                                If simple(j) Then
                                    KzLine += KVal(j)
                                Else
                                    KzSurface += KVal(j)
                                End If
                            Case 3
                                If csys(j) = "Local" Then
                                    KxSurface += KVal(j) * dist(j)
                                    KySurface += KVal(j) * NLKe(j)
                                    KzSurface += KVal(j) * NLCe(j)
                                Else
                                    myInputModel.AreaObj.GetTransformationMatrix(MyName, Kangle, isGlobal)
                                End If
                        End Select
                End Select
                If (Kx <> 0) Then
                    If (KxLine = KxSurface) Then
                        Kx += KxLine
                    End If
                End If

                If (Ky <> 0) Then
                    If (KyLine = KySurface) Then
                        Ky += KyLine
                    End If
                End If

                If (Kz <> 0) Then
                    If (KzLine = KzSurface) Then
                        KzTotal = Kz + KzLine
                        minDir = 0
                    End If
                Else
                    If (KzLine > KzSurface) Then
                        KzTotal = KzLine
                        minDir = 1
                    Else
                        KzTotal = KzSurface
                        minDir = 2
                    End If
                End If

            Next

            myAreaSpringName = "Area_Spring" & MyName
            myOutputModel.PropAreaSpring.SetAreaSpringProp(myAreaSpringName, Kx, Ky, KzTotal, minDir, 1, "", 0, 0, 0, "", "")

            TransferAreaSpringAssignments = True
        End If

    End Function

    ''' <summary>
    ''' For each area: uniform loads, then temperature loads, then wind pressure loads.
    ''' </summary>
    Private Sub TransferAreaLoadAssignments()
        Dim NumberNames As Integer
        Dim MyName() As String
        myInputModel.AreaObj.GetNameList(NumberNames, MyName)

        For i = 0 To NumberNames - 1
            TransferAreaLoadUniformAssignments(MyName(i))
            TransferAreaLoadTemperatureAssignments(MyName(i))
            TransferAreaLoadWindPressureAssignments(MyName(i))
        Next

    End Sub

    ''' <summary>
    ''' GetLoadUniform returns parallel arrays, one entry per item. SetLoadUniform takes the value
    ''' before the direction, so the arguments are reordered, while each item keeps its pattern and
    ''' coordinate system. Replace is False, so several items add up. An area without uniform loads
    ''' returns False.
    ''' </summary>
    Private Function TransferAreaLoadUniformAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim AreaName() As String
        Dim LoadPat() As String
        Dim CSys() As String
        Dim Dir() As Integer
        Dim Value() As Double
        Dim Replace As Boolean = False
        TransferAreaLoadUniformAssignments = False

        ret = myInputModel.AreaObj.GetLoadUniform(MyName, noPatItems, AreaName, LoadPat, CSys, Dir, Value, SAP2000v1.eItemType.Objects)

        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.AreaObj.SetLoadUniform(MyName, LoadPat(j), Value(j), Dir(j), Replace, CSys(j), ETABSv17.eItemType.Objects)
            Next
            TransferAreaLoadUniformAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Each temperature item's pattern, type, value and pattern name are written in the setter's
    ''' order with Replace False. Zero items gives False.
    ''' </summary>
    Private Function TransferAreaLoadTemperatureAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim AreaName() As String
        Dim LoadPat() As String
        Dim MyType() As Integer
        Dim SectionName() As String
        Dim Temperature() As Double
        Dim Replace As Boolean = False
        TransferAreaLoadTemperatureAssignments = False

        ret = myInputModel.AreaObj.GetLoadTemperature(MyName, noPatItems, AreaName, LoadPat, MyType, Temperature, SectionName, SAP2000v1.eItemType.Objects)

        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.AreaObj.SetLoadTemperature(MyName, LoadPat(j), MyType(j), Temperature(j), SectionName(j), Replace, ETABSv17.eItemType.Objects)
            Next
            TransferAreaLoadTemperatureAssignments = True
        End If
    End Function

    ''' <summary>
    ''' Each item's pattern, MyType and value go across unchanged.
    ''' </summary>
    Private Function TransferAreaLoadWindPressureAssignments(ByVal MyName As String) As Boolean
        Dim ret As Integer
        Dim noPatItems As Integer
        Dim AreaName() As String
        Dim LoadPat() As String
        Dim MyType() As Integer
        Dim Value() As Double

        TransferAreaLoadWindPressureAssignments = False
        ' As with the other area load helpers, a successful read with no items still leaves the
        ' result False.
        ret = myInputModel.AreaObj.GetLoadWindPressure(MyName, noPatItems, AreaName, LoadPat, MyType, Value, SAP2000v1.eItemType.Objects)

        If ret = 0 And noPatItems > 0 Then
            For j = 0 To noPatItems - 1
                ret = myOutputModel.AreaObj.SetLoadWindPressure(MyName, LoadPat(j), MyType(j), Value(j), ETABSv17.eItemType.Objects)
            Next
            TransferAreaLoadWindPressureAssignments = True
        End If
    End Function

    '   RefreshView
    '
    '   Refresh the ETABS display incase the user looks at it before
    '   it is done being modified.  It's redrawn faster if it doesn't
    '   have to draw everything a bunch of times.

    Private Sub RefreshView()
        ' Called once, after all definitions, objects and assignments are in the output model and
        ' before the save, so the display is redrawn a single time.
        myOutputModel.View.RefreshView(0, True)
    End Sub

End Class
