' Runs a unit converter and three reference screens, all painted as bitmaps into picMain. Each
' view change redraws a static background into a back buffer, overlays embedded PNG sprites with
' pure white made transparent, and copies the result into one display bitmap that is returned and
' shown. Each category's table is held as "factor,name" strings. Clicking a category tab in the
' picture loads that table's names into both combo boxes and its factors into dblFactors, which
' btnCalc_Click reads. GraphicsInit must run before any drawing, and GraphicsDisposeAll releases
' the bitmaps when the form closes.
Imports System.ComponentModel
Public Class frmSIunits

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Colour key set in GraphicsInit so that pure white pixels in every sprite drawn through it
    ''' are skipped, letting the background show through.
    ''' </summary>
    Public atrImage As System.Drawing.Imaging.ImageAttributes
    ''' <summary>
    ''' Both Graphics objects are created from their bitmaps at the start of every draw method and
    ''' disposed at its end, so between draws they refer to disposed objects and must not be used.
    ''' </summary>
    Public objDisplay As System.Drawing.Graphics
    Public objScreenBack As System.Drawing.Graphics
    ''' <summary>
    ''' Final composed image handed to picMain. The draw methods return this same instance every
    ''' time instead of a new bitmap.
    ''' </summary>
    Public objDisplayBitmap As System.Drawing.Bitmap
    Public objScreenBackBitmap As System.Drawing.Bitmap
    ''' <summary>
    ''' Untouched copy of the background that is painted first on each redraw, erasing whatever the
    ''' back buffer held from the previous view.
    ''' </summary>
    Public objStaticBackground As System.Drawing.Bitmap
    Public bmpUnits As System.Drawing.Bitmap
    Public bmpUnitsHeader As System.Drawing.Bitmap
    Public bmpUnitsBase As System.Drawing.Bitmap
    Public bmpUnitsPrefix As System.Drawing.Bitmap
    Public bmpConvertLabels As System.Drawing.Bitmap
    ''' <summary>
    ''' One frame image per converter category. GraphicsDrawBackgroundAndConverter picks one of the
    ''' nine by intFrameMode.
    ''' </summary>
    Public bmpFrame1 As System.Drawing.Bitmap
    Public bmpFrame2 As System.Drawing.Bitmap
    Public bmpFrame3 As System.Drawing.Bitmap
    Public bmpFrame4 As System.Drawing.Bitmap
    Public bmpFrame5 As System.Drawing.Bitmap
    Public bmpFrame6 As System.Drawing.Bitmap
    Public bmpFrame7 As System.Drawing.Bitmap
    Public bmpFrame8 As System.Drawing.Bitmap
    Public bmpFrame9 As System.Drawing.Bitmap
    ''' <summary>
    ''' Shared destination rectangle, reset to each sprite's position and size immediately before
    ''' that sprite is drawn.
    ''' </summary>
    Public rctSprite As System.Drawing.Rectangle
    ''' <summary>
    ''' 1 = converter, 2 = base units, 3 = scrolling SI units list, 4 = prefixes, as set by the view
    ''' handlers. It stays 0 until one of them runs, and only value 1 makes picMain_MouseDown react
    ''' to clicks.
    ''' </summary>
    Dim intScreenMode As Integer
    ''' <summary>
    ''' Selected converter category: 1 degrees, 2 energy, 3 force, 4 length, 5 mass, 6 power, 7
    ''' pressure, 8 temperature, 9 volume. It starts at 1 because the form opens on the degrees
    ''' table.
    ''' </summary>
    Dim intFrameMode As Integer = 1
    ''' <summary>
    ''' Each declared upper bound equals the last index filled in PopulateConvertions, and the loops
    ''' that fill the combos use GetUpperBound, so adding a unit means changing both the bound and
    ''' the table.
    ''' </summary>
    Dim strLength(18), strMass(14), strVolume(25), strPower(24), strEnergy(22), strForce(13), strPressure(13), strDegrees(1) As String
    ''' <summary>
    ''' Holds the factors of whichever table is loaded, indexed like the combo items. Its 26 slots
    ''' match the largest table, volume (indexes 0 to 25).
    ''' </summary>
    Dim dblFactors(25) As Double

    ''' <summary>
    ''' Loads every image from resources embedded in the executing assembly; it has to run before
    ''' any of the draw methods.
    ''' </summary>
    Public Function GraphicsInit()
        Dim strName As String = "z_1dmotion.jpg"
        atrImage = New System.Drawing.Imaging.ImageAttributes
        ' Passing White as both the low and the high bound makes only exact white transparent;
        ' near-white pixels are still drawn.
        atrImage.SetColorKey(Color.White, Color.White)
        ' A manifest resource name is the assembly name, a dot and the file name. Loading the same
        ' JPEG three times gives three independent bitmaps of equal size, so drawing on the back
        ' buffer never changes the static background.
        objDisplayBitmap = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & strName))
        objScreenBackBitmap = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & strName))
        objStaticBackground = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & strName))
        bmpUnits = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_SI_Units.PNG"))
        bmpUnitsHeader = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_SI_Units_Header.PNG"))
        bmpUnitsBase = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_BaseSI.PNG"))
        bmpUnitsPrefix = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_Prefix.PNG"))
        bmpConvertLabels = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_Conv_Labels.PNG"))
        bmpFrame1 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con1.PNG"))
        bmpFrame2 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con2.PNG"))
        bmpFrame3 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con3.PNG"))
        bmpFrame4 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con4.PNG"))
        bmpFrame5 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con5.PNG"))
        bmpFrame6 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con6.PNG"))
        bmpFrame7 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con7.PNG"))
        bmpFrame8 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con8.PNG"))
        bmpFrame9 = New System.Drawing.Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream(System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & "zu_con9.PNG"))

    End Function

    ''' <summary>
    ''' Composes the converter screen: the background, then the shared label sprite, then the frame
    ''' for the current intFrameMode, all at the origin with their natural sizes.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndConverter() As System.Drawing.Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpConvertLabels.Width
        rctSprite.Height = bmpConvertLabels.Height
        ' The source rectangle is the whole sprite at a 1:1 pixel scale, and atrImage drops its
        ' white pixels.
        objScreenBack.DrawImage(bmpConvertLabels, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' Only values 1 through 9 draw a frame; any other value leaves just the background and the
        ' labels.
        Select Case intFrameMode
            Case 1
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame1.Width
                rctSprite.Height = bmpFrame1.Height
                objScreenBack.DrawImage(bmpFrame1, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 2
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame2.Width
                rctSprite.Height = bmpFrame2.Height
                objScreenBack.DrawImage(bmpFrame2, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 3
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame3.Width
                rctSprite.Height = bmpFrame3.Height
                objScreenBack.DrawImage(bmpFrame3, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 4
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame4.Width
                rctSprite.Height = bmpFrame4.Height
                objScreenBack.DrawImage(bmpFrame4, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 5
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame5.Width
                rctSprite.Height = bmpFrame5.Height
                objScreenBack.DrawImage(bmpFrame5, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 6
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame6.Width
                rctSprite.Height = bmpFrame6.Height
                objScreenBack.DrawImage(bmpFrame6, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 7
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame7.Width
                rctSprite.Height = bmpFrame7.Height
                objScreenBack.DrawImage(bmpFrame7, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 8
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame8.Width
                rctSprite.Height = bmpFrame8.Height
                objScreenBack.DrawImage(bmpFrame8, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
            Case 9
                rctSprite.X = 0
                rctSprite.Y = 0
                rctSprite.Width = bmpFrame9.Width
                rctSprite.Height = bmpFrame9.Height
                objScreenBack.DrawImage(bmpFrame9, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)
        End Select
        ' The back buffer is copied whole onto the display bitmap so picMain receives one finished
        ' image instead of being drawn into piece by piece.
        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same compose-and-copy sequence as the converter, with the base-units sprite inset 8 pixels
    ''' from the top and left.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteSIBase() As System.Drawing.Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 8
        rctSprite.Y = 8
        rctSprite.Width = bmpUnitsBase.Width
        rctSprite.Height = bmpUnitsBase.Height
        objScreenBack.DrawImage(bmpUnitsBase, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' yPos is the vertical scroll offset, zero or negative. The list starts 24 pixels down, below
    ''' the header, so VScroll.Value 100 passes -100 and the list is drawn at y = -76.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpriteSI(ByVal yPos As Integer) As System.Drawing.Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 0
        rctSprite.Y = yPos + 24
        rctSprite.Width = bmpUnits.Width
        rctSprite.Height = bmpUnits.Height
        objScreenBack.DrawImage(bmpUnits, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        ' The header is drawn after the list so it covers any rows scrolled up beneath the top 24
        ' pixels, keeping it fixed while the list moves.
        rctSprite.X = 0
        rctSprite.Y = 0
        rctSprite.Width = bmpUnitsHeader.Width
        rctSprite.Height = bmpUnitsHeader.Height
        objScreenBack.DrawImage(bmpUnitsHeader, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Same sequence as the base-units view, drawing the prefix sprite at an 8-pixel inset.
    ''' </summary>
    Public Function GraphicsDrawBackgroundAndSpritePrefix() As System.Drawing.Image
        objScreenBack = System.Drawing.Graphics.FromImage(objScreenBackBitmap)
        objDisplay = System.Drawing.Graphics.FromImage(objDisplayBitmap)
        objScreenBack.DrawImage(objStaticBackground, 0, 0)

        rctSprite.X = 8
        rctSprite.Y = 8
        rctSprite.Width = bmpUnitsPrefix.Width
        rctSprite.Height = bmpUnitsPrefix.Height
        objScreenBack.DrawImage(bmpUnitsPrefix, rctSprite, 0, 0, rctSprite.Width, rctSprite.Height, GraphicsUnit.Pixel, atrImage)

        objDisplay.DrawImage(objScreenBackBitmap, 0, 0)
        objScreenBack.Dispose()
        objDisplay.Dispose()
        Return objDisplayBitmap
    End Function

    ''' <summary>
    ''' Frees every bitmap and the attributes object. The Closing handler calls it, and no draw
    ''' method can run afterwards because the bitmaps it reads are disposed.
    ''' </summary>
    Public Function GraphicsDisposeAll()
        atrImage.Dispose()
        atrImage = Nothing
        objDisplayBitmap.Dispose()
        objScreenBackBitmap.Dispose()
        objStaticBackground.Dispose()

        bmpUnits.Dispose()
        bmpUnitsHeader.Dispose()
        bmpUnitsBase.Dispose()
        bmpUnitsPrefix.Dispose()
        bmpConvertLabels.Dispose()
        bmpFrame1.Dispose()
        bmpFrame2.Dispose()
        bmpFrame3.Dispose()
        bmpFrame4.Dispose()
        bmpFrame5.Dispose()
        bmpFrame6.Dispose()
        bmpFrame7.Dispose()
        bmpFrame8.Dispose()
        bmpFrame9.Dispose()
        ' Resetting the rectangle and clearing the Graphics fields leaves no reference to the
        ' disposed objects.
        rctSprite = New Rectangle
        objDisplay = Nothing
        objScreenBack = Nothing
    End Function

    ''' <summary>
    ''' Fills the category tables. Each entry is "factor,name", where the factor is how many of that
    ''' unit make one of the table's reference unit, the one whose factor is 1 (meter, kilogram,
    ''' liter, watt, joule, newton, pascal, degree). The names contain no commas, so splitting on
    ''' "," always gives the factor at index 0 and the name at index 1.
    ''' </summary>
    Private Function PopulateConvertions()

        ' With meters as the reference, 100 centimeters or 3.28084 feet equal one meter, and
        ' btnCalc_Click turns any pair of these into a ratio.
        strLength(0) = "6.68457808276715E-12,A.U."
        strLength(1) = "10000000000,angstrom"
        strLength(2) = "100,centimeters"
        strLength(3) = "10,decimeters"
        strLength(4) = "0.546807,fathoms"
        strLength(5) = "3.28084,feet"
        strLength(6) = "0.004971,furlongs"
        strLength(7) = "0.01,hectometers"
        strLength(8) = "39.370079,inches"
        strLength(9) = "0.001,kilometers"
        strLength(10) = "1.05699830700627E-16,light-year"
        strLength(11) = "1,meters"
        strLength(12) = "1000000,micrometers"
        strLength(13) = "0.000621,miles"
        strLength(14) = "1000,milimeters"
        strLength(15) = "1000000000,nanometers"
        strLength(16) = "3.24077884989944E-17,parsec "
        strLength(17) = "1000000000000,picometers"
        strLength(18) = "1.093613,yards"

        ' Mass factors are per kilogram, so 1000 grams and 2.204623 pounds both stand for one
        ' kilogram.
        strMass(0) = "5000,carats"
        strMass(1) = "100000,centigram"
        strMass(2) = "10000,decigram"
        strMass(3) = "100,dekagram"
        strMass(4) = "15432.358353,grains"
        strMass(5) = "1000,grams"
        strMass(6) = "10,hectogram"
        strMass(7) = "1,kilogram"
        strMass(8) = "0.001,megagram"
        strMass(9) = "1000000000,microgram"
        strMass(10) = "1000000,milligram"
        strMass(11) = "35.273962,ounces"
        strMass(12) = "2.204623,pounds"
        strMass(13) = "0.0009842,tons(UK)"
        strMass(14) = "0.0011023,tons(US)"

        ' Volume factors are per liter. At 26 entries this is the largest table and sets the size
        ' of dblFactors.
        strVolume(0) = "100,centiliter"
        strVolume(1) = "1000,cubic centimeter "
        strVolume(2) = "0.0353147,cubic foot"
        strVolume(3) = "61.0237438,cubic inch"
        strVolume(4) = "0.001,cubic meter"
        strVolume(5) = "4.399385,cup (Canada)"
        strVolume(6) = "4.2267528,cup (US)"
        strVolume(7) = "10,deciliter"
        strVolume(8) = "0.1,dekaliter"
        strVolume(9) = "0.2199692,gallon (UK)"
        strVolume(10) = "0.2270207,gallon (US-Dry)"
        strVolume(11) = "0.2641721,gallon (US-Liquid)"
        strVolume(12) = "0.01,hectoliter"
        strVolume(13) = "0.001,kiloliter"
        strVolume(14) = "1,liter"
        strVolume(15) = "0.000001,megaliter"
        strVolume(16) = "1000000,microliter"
        strVolume(17) = "1000,milliliter"
        strVolume(18) = "35.1950797,ounce (UK-Liquid)"
        strVolume(19) = "33.8140226,ounce (US-Liquid)"
        strVolume(20) = "1.759754,pint (UK)"
        strVolume(21) = "1.816166,pint (US-Dry)"
        strVolume(22) = "2.1133764,pint (US-Liquid)"
        strVolume(23) = "0.879877,quart (UK)"
        strVolume(24) = "0.908083,quart (US-Dry)"
        strVolume(25) = "1.0566882,quart (US-Liquid)"

        ' Power factors are per watt, which is why joule/second also has the factor 1.
        strPower(0) = "3.4121416,Btu/hour"
        strPower(1) = "0.056869,Btu/minute "
        strPower(2) = "0.0009478,Btu/second "
        strPower(3) = "859.8452279,calorie/hour"
        strPower(4) = "14.3307538,calorie/minute"
        strPower(5) = "0.2388459,calorie/second "
        strPower(6) = "100,centiwatt"
        strPower(7) = "10,deciwatt"
        strPower(8) = "0.1,dekawatt"
        strPower(9) = "36000000000,erg/hour"
        strPower(10) = "600000000,erg/minute"
        strPower(11) = "10000000,erg/second"
        strPower(12) = "0.000000001,gigawatt"
        strPower(13) = "0.01,hectowatt"
        strPower(14) = "0.001341,horsepower (Int)"
        strPower(15) = "0.0013596,horsepower (Metric)"
        strPower(16) = "3600,joule/hour"
        strPower(17) = "60,joule/minute"
        strPower(18) = "1,joule/second"
        strPower(19) = "0.001,kilowatt"
        strPower(20) = "0.000001,megawatt"
        strPower(21) = "1000000,microwatt"
        strPower(22) = "1000,milliwatt"
        strPower(23) = "1000000000,nanowatt"
        strPower(24) = "1,watt"

        ' Energy factors are per joule. joule, newton meter and watt second all carry the factor
        ' 1, so converting between them returns the input unchanged.
        strEnergy(0) = "0.0009478,Btu"
        strEnergy(1) = "0.2388459,calorie"
        strEnergy(2) = "0.0002388,Calorie"
        strEnergy(3) = "100,centijoule"
        strEnergy(4) = "10,decijoule"
        strEnergy(5) = "0.1,dekajoule"
        strEnergy(6) = "6241506479963234304 ,electronvolt"
        strEnergy(7) = "10000000,erg"
        strEnergy(8) = "0.7375622,foot pound"
        strEnergy(9) = "229371044869059200,hartree"
        strEnergy(10) = "0.01,hectojoule"
        strEnergy(11) = "1,joule"
        strEnergy(12) = "0.1019716,kilogram meter"
        strEnergy(13) = "0.001,kilojoule"
        strEnergy(14) = "0.0000002778,kilowatt hour"
        strEnergy(15) = "0.0098692,liter atmosphere"
        strEnergy(16) = "0.000001,megajoule"
        strEnergy(17) = "1000000,microjoule"
        strEnergy(18) = "1000,millijoule"
        strEnergy(19) = "1000000000,nanojoule"
        strEnergy(20) = "1,newton meter"
        strEnergy(21) = "0.0002778,watt hour"
        strEnergy(22) = "1,watt second"

        ' Force factors are per newton, so 100000 dyne make one newton.
        strForce(0) = "100,centinewton"
        strForce(1) = "10,decinewton"
        strForce(2) = "0.1,dekanewton"
        strForce(3) = "100000,dyne"
        strForce(4) = "0.01,hectonewton"
        strForce(5) = "1,joule/meter"
        strForce(6) = "0.1019716,kilogram-force"
        strForce(7) = "0.001,kilonewton"
        strForce(8) = "0.000001,meganewton"
        strForce(9) = "1000000,micronewton"
        strForce(10) = "1000,millinewton"
        strForce(11) = "1000000000,nanonewton"
        strForce(12) = "1,newton"
        strForce(13) = "0.2248089,pound-force"

        ' Pressure factors are per pascal. mm of mercury and torr share the same factor, so
        ' converting between them returns the input unchanged.
        strPressure(0) = "0.0000098692,atmosphere "
        strPressure(1) = "0.00001,bar"
        strPressure(2) = "0.0007501,cm of mercury"
        strPressure(3) = "100,centipascal"
        strPressure(4) = "10,decipascal"
        strPressure(5) = "0.000001,dekabar"
        strPressure(6) = "0.1,dekapascal"
        strPressure(7) = "0.0002953,inch of mercury"
        strPressure(8) = "0.001,kilopascal"
        strPressure(9) = "0.000001,megapascal"
        strPressure(10) = "1000000,micropascal"
        strPressure(11) = "0.0075006,mm of mercury"
        strPressure(12) = "1,pascal"
        strPressure(13) = "0.0075006,torr"

        ' Angle factors are per degree. Converting 180 Degrees to Radians gives 180 / (1 /
        ' 0.0174532925), about 3.14159.
        strDegrees(0) = "1,Degrees"
        strDegrees(1) = "0.0174532925,Radians"
    End Function

    ''' <summary>
    ''' Dispatches toolbar buttons to the same handlers as the menu items. ToolBarButton1 closes the
    ''' form and buttons 3 to 6 select the converter, base units, SI units and prefix views, passing
    ''' Nothing because those handlers ignore their arguments.
    ''' </summary>
    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        If e.Button Is ToolBarButton1 Then Me.Close()
        If e.Button Is ToolBarButton3 Then mnuConverter_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton4 Then mnuBase_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton5 Then mnuSIunits_Click(Nothing, Nothing)
        If e.Button Is ToolBarButton6 Then SIPrefixes_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Startup order matters: the graphics and tables must be ready before the first draw and
    ''' before the degrees table is read. The SubForm value then picks the first view, and finally
    ''' the scroll range is sized from the units image.
    ''' </summary>
    Private Sub frmSIunits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim arrInfo(1) As String
        ' When CoolBeans is false, input is limited to four characters.
        If Not CoolBeans Then
            Me.txtValue.MaxLength = 4
        End If

        ' The five icons take image indexes 0 to 4 in the order they are added, and the
        ' assignments below rely on that order.
        imgTools.Images.Add(GetIcon("back"))
        imgTools.Images.Add(GetIcon("back1"))
        imgTools.Images.Add(GetIcon("back2"))
        imgTools.Images.Add(GetIcon("back3"))
        imgTools.Images.Add(GetIcon("back4"))
        ' Toolbar button index 1 gets no image; the images go to buttons 0 and 2 through 5.
        ToolBar1.Buttons(0).ImageIndex = 0
        ToolBar1.Buttons(2).ImageIndex = 1
        ToolBar1.Buttons(3).ImageIndex = 2
        ToolBar1.Buttons(4).ImageIndex = 3
        ToolBar1.Buttons(5).ImageIndex = 4

        GraphicsInit()
        PopulateConvertions()

        ' Opening on category 1 keeps the frame that is drawn in step with the degrees table
        ' loaded next.
        intFrameMode = 1
        picMain.Image = GraphicsDrawBackgroundAndConverter()

        cboTo.Items.Clear()
        cboFrom.Items.Clear()

        Dim i As Integer

        ' Same fill loop as picMain_MouseDown: each name goes into both combos at the same index,
        ' and its factor goes into dblFactors at that index.
        For i = 0 To strDegrees.GetUpperBound(0)
            arrInfo = strDegrees(i).Split(",")
            cboTo.Items.Add(arrInfo(1))
            cboFrom.Items.Add(arrInfo(1))
            dblFactors(i) = arrInfo(0)
        Next

        ' The defaults convert from the first unit to the last, here Degrees to Radians.
        cboTo.SelectedIndex = strDegrees.GetUpperBound(0)
        cboFrom.SelectedIndex = 0

        ' SubForm picks the opening view: 1 converter, 2 base units, 3 SI units, 4 prefixes. For
        ' any other value no view handler runs, intScreenMode stays 0 and picture clicks are
        ' ignored.
        If SubForm = 1 Then
            mnuConverter_Click(Nothing, Nothing)
        End If

        If SubForm = 2 Then
            mnuBase_Click(Nothing, Nothing)
        End If

        If SubForm = 3 Then
            mnuSIunits_Click(Nothing, Nothing)
        End If

        If SubForm = 4 Then
            SIPrefixes_Click(Nothing, Nothing)
        End If

        VScroll.Minimum = 0
        ' The top 235 pixels of the units image are visible at a scroll value of 0, so the maximum
        ' is the image height less 235. For example, a 700-pixel-tall image can scroll to 465.
        VScroll.Maximum = bmpUnits.Height - 235
    End Sub

    ''' <summary>
    ''' Disposes every bitmap and then shows StartForm again, so closing this form returns to the
    ''' starting screen.
    ''' </summary>
    Private Sub frmSIunits_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        GraphicsDisposeAll()
        StartForm.Visible = True
    End Sub

    ''' <summary>
    ''' Converter view: the picture is redrawn with the current frame, and only this view shows the
    ''' combos, text boxes and buttons.
    ''' </summary>
    Private Sub mnuConverter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConverter.Click
        intScreenMode = 1
        picMain.Image = GraphicsDrawBackgroundAndConverter()
        ' Each view switch hides the soft input panel; only txtValue_GotFocus turns it back on.
        If InputPanel1.Enabled Then InputPanel1.Enabled = False
        VScroll.Visible = False
        cboTo.Visible = True
        cboFrom.Visible = True
        txtValue.Visible = True
        txtResult.Visible = True
        btnClear.Visible = True
        btnCalc.Visible = True
    End Sub

    ''' <summary>
    ''' Base-units view: the static sprite is shown and every converter control and the scrollbar
    ''' are hidden.
    ''' </summary>
    Private Sub mnuBase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBase.Click
        intScreenMode = 2
        picMain.Image = GraphicsDrawBackgroundAndSpriteSIBase()
        If InputPanel1.Enabled Then InputPanel1.Enabled = False
        VScroll.Visible = False
        cboTo.Visible = False
        cboFrom.Visible = False
        txtValue.Visible = False
        txtResult.Visible = False
        btnClear.Visible = False
        btnCalc.Visible = False
    End Sub
    ''' <summary>
    ''' SI units view: the list is drawn from its top, and the scrollbar is shown so
    ''' VScroll_ValueChanged can move it.
    ''' </summary>
    Private Sub mnuSIunits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSIunits.Click
        intScreenMode = 3
        picMain.Image = GraphicsDrawBackgroundAndSpriteSI(0)
        If InputPanel1.Enabled Then InputPanel1.Enabled = False
        VScroll.Visible = True
        cboTo.Visible = False
        cboFrom.Visible = False
        txtValue.Visible = False
        txtResult.Visible = False
        btnClear.Visible = False
        btnCalc.Visible = False
    End Sub
    ''' <summary>
    ''' Prefix view: the static sprite is shown and every converter control and the scrollbar are
    ''' hidden.
    ''' </summary>
    Private Sub SIPrefixes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIPrefixes.Click
        intScreenMode = 4
        picMain.Image = GraphicsDrawBackgroundAndSpritePrefix()
        If InputPanel1.Enabled Then InputPanel1.Enabled = False
        VScroll.Visible = False
        cboTo.Visible = False
        cboFrom.Visible = False
        txtValue.Visible = False
        txtResult.Visible = False
        btnClear.Visible = False
        btnCalc.Visible = False
    End Sub

    ''' <summary>
    ''' The scroll value is negated so that moving the bar down moves the list image up.
    ''' </summary>
    Private Sub VScroll_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScroll.ValueChanged
        picMain.Image = GraphicsDrawBackgroundAndSpriteSI(-1 * VScroll.Value)
    End Sub

    ''' <summary>
    ''' In the converter view, acts as a tab strip: x must lie strictly between 181 and 235, and
    ''' each y band selects a category, redraws its frame and loads its units.
    ''' </summary>
    Private Sub picMain_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picMain.MouseDown
        Dim arrInfo(1) As String

        If intScreenMode = 1 Then
            ' The bounds are strict, so a click exactly on a band edge such as y = 32 matches no
            ' band and changes nothing.
            If e.X > 181 And e.X < 235 And e.Y > 3 And e.Y < 32 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 1
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                ' Lets the redrawn frame show before the combo boxes are refilled.
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strDegrees.GetUpperBound(0)
                    arrInfo = strDegrees(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    ' Only indexes up to this table's upper bound are overwritten. Higher slots
                    ' keep factors from an earlier, larger table, but the combos never offer those
                    ' indexes.
                    dblFactors(i) = arrInfo(0)
                Next
                cboTo.SelectedIndex = strDegrees.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 32 And e.Y < 61 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 2
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strEnergy.GetUpperBound(0)
                    arrInfo = strEnergy(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strEnergy.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 61 And e.Y < 92 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 3
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strForce.GetUpperBound(0)
                    arrInfo = strForce(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strForce.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 92 And e.Y < 122 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 4
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strLength.GetUpperBound(0)
                    arrInfo = strLength(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strLength.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 122 And e.Y < 150 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 5
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strMass.GetUpperBound(0)
                    arrInfo = strMass(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strMass.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 150 And e.Y < 180 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 6
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strPower.GetUpperBound(0)
                    arrInfo = strPower(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strPower.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 180 And e.Y < 208 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 7
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strPressure.GetUpperBound(0)
                    arrInfo = strPressure(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next
                cboTo.SelectedIndex = strPressure.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If

            ' Temperature has no factor table because its scales differ by an offset as well as a
            ' ratio. It lists three fixed names, and btnCalc_Click handles them by index with
            ' explicit formulas.
            If e.X > 181 And e.X < 235 And e.Y > 208 And e.Y < 238 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 8
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()
                cboTo.Items.Add("Celsius")
                cboTo.Items.Add("Fahrenheit")
                cboTo.Items.Add("Kelvin")
                cboFrom.Items.Add("Celsius")
                cboFrom.Items.Add("Fahrenheit")
                cboFrom.Items.Add("Kelvin")
                cboTo.SelectedIndex = 2
                cboFrom.SelectedIndex = 0
            End If

            If e.X > 181 And e.X < 235 And e.Y > 238 And e.Y < 266 Then
                If InputPanel1.Enabled Then InputPanel1.Enabled = False
                intFrameMode = 9
                picMain.Image = GraphicsDrawBackgroundAndConverter()
                Application.DoEvents()
                cboTo.Items.Clear()
                cboFrom.Items.Clear()

                Dim i As Integer
                For i = 0 To strVolume.GetUpperBound(0)
                    arrInfo = strVolume(i).Split(",")
                    cboTo.Items.Add(arrInfo(1))
                    cboFrom.Items.Add(arrInfo(1))
                    dblFactors(i) = arrInfo(0)
                Next

                cboTo.SelectedIndex = strVolume.GetUpperBound(0)
                cboFrom.SelectedIndex = 0
            End If
        End If
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        txtValue.Text = ""
        txtResult.Text = ""
    End Sub

    ''' <summary>
    ''' Converts the entered value using the combo indexes. Temperature (frame 8) uses formulas;
    ''' every other category divides by the ratio of the two factors.
    ''' </summary>
    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        Dim intFrom, intTo As Integer

        ' An empty input returns silently; only a non-numeric input raises a message.
        If txtValue.Text = "" Then
            Exit Sub
        End If

        If Not NumericCheck(txtValue.Text) Then
            MsgBox("One or more fields contain non-numeric entries.", MsgBoxStyle.Exclamation, "Calculation Error")
            Exit Sub
        End If

        If InputPanel1.Enabled Then InputPanel1.Enabled = False

        Dim iRound As Integer

        ' The combo indexes line up with dblFactors because both were filled by the same loop.
        If intFrameMode <> 8 Then
            intFrom = cboFrom.SelectedIndex
            intTo = cboTo.SelectedIndex

            Dim decFrom As Integer = GetDecNum(dblFactors(intFrom))
            Dim decTo As Integer = GetDecNum(dblFactors(intTo))

            ' When GetDecNum returns -1 for either factor, the result is shown unrounded.
            ' Otherwise it is rounded to the number of places GetLowest picks from the two.
            If decFrom = -1 Or decTo = -1 Then
                iRound = 0
            Else
                iRound = GetLowest(decTo, decFrom)
            End If

            If iRound <> 0 Then
                ' Dividing by from/to is the same as multiplying by to/from. For example, 5 feet
                ' to meters gives 5 / (3.28084 / 1), about 1.524.
                txtResult.Text = Math.Round((CDbl(txtValue.Text) / (dblFactors(intFrom) / dblFactors(intTo))), iRound)
            Else
                txtResult.Text = CDbl(txtValue.Text) / (dblFactors(intFrom) / dblFactors(intTo))
            End If

        ElseIf intFrameMode = 8 Then
            intFrom = cboFrom.SelectedIndex
            intTo = cboTo.SelectedIndex

            ' Indexes follow the fixed order Celsius 0, Fahrenheit 1, Kelvin 2. For example, 100
            ' Celsius to Fahrenheit is 1.8 * 100 + 32 = 212.
            Select Case intFrom
                Case 0
                    Select Case intTo
                        Case 0
                            ' When both combos name the same scale, the input text is copied
                            ' through unchanged.
                            txtResult.Text = txtValue.Text
                        Case 1
                            txtResult.Text = ((1.8 * CDbl(txtValue.Text)) + 32)
                        Case 2
                            txtResult.Text = CDbl(txtValue.Text) + 273.15
                    End Select
                Case 1
                    Select Case intTo
                        Case 0
                            txtResult.Text = 5 / 9 * (CDbl(txtValue.Text) - 32)
                        Case 1
                            txtResult.Text = txtValue.Text
                        Case 2
                            ' Fahrenheit to Kelvin goes through Celsius: 212 gives 5 / 9 * 180 +
                            ' 273.15 = 373.15.
                            txtResult.Text = 5 / 9 * (CDbl(txtValue.Text) - 32) + 273.15
                    End Select
                Case 2
                    Select Case intTo
                        Case 0
                            txtResult.Text = CDbl(txtValue.Text) - 273.15
                        Case 1
                            txtResult.Text = 1.8 * (CDbl(txtValue.Text) - 273.15) + 32
                        Case 2
                            txtResult.Text = txtValue.Text
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Opens the soft input panel for typing; view switches and a successful calculation close it
    ''' again.
    ''' </summary>
    Private Sub txtValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtValue.GotFocus
        If InputPanel1.Enabled = False Then InputPanel1.Enabled = True
    End Sub

    Private Sub mnuHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelp.Click
        ShowIEhelp()
    End Sub

    ''' <summary>
    ''' The dialog is modal, so it is disposed only after the user closes it.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim diagAbout As New frmAbout
        diagAbout.ShowDialog()
        diagAbout.Dispose()
    End Sub

End Class
