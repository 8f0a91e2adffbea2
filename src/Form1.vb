' Form1 is both the settings window and, during a run, the borderless image window on which a
' caption label moves. On load it fills Form2's font, style and colour lists, reads the screen
' bounds, minimizes itself and shows Form2. The 実行 button calls main_SetUp to turn this form into
' a white-keyed transparent window with the main image, and Form4 into one with the sub-image.
' main then loops every 50 ms, moving the caption directly and the sub-image through Form2's
' spinners, until the loop count or time limit runs out or EmergencyStop is raised. Settings are
' stored as "key,value" lines built by saveConf_MakeStr, optionally Rijndael-encrypted to Base64,
' and read back by loadConf_expand, which routes each line to an expand handler.
Imports System.IO 'ファイルの読み書きに必要
Imports System.Text
Imports System.Security.Cryptography '暗号化に必要

''' <summary>
''' All settings live in public fields of this class. Form2, Form3 and Form4 are reached through
''' their default instances.
''' </summary>
Public Class Form1
    ' VB.NET Windows Emergency Stop
    Public EmergencyStop As Boolean

    ''' <summary>
    ''' Bounds of the screen that holds this form. getDisplayInfo refreshes them on load, before the
    ''' settings form is shown again, and before a run.
    ''' </summary>
    Public infoDisplay As id
    ''' <summary>
    ''' Main image settings. imgSize sets this form's size in main_SetUp, pos gives its screen
    ''' position, and path names the bitmap drawn as the background.
    ''' </summary>
    Public infoImgFile0 As iif
    ''' <summary>
    ''' Sub-image settings, drawn on Form4. During a run main moves pos through Form2's spinners and
    ''' returns it to the starting pos at each edge.
    ''' </summary>
    Public infoImgFile1 As iif
    Public infoSubImg As iif
    ''' <summary>
    ''' Caption text, font, colour and position. main_SetUp applies them to lblTelop.
    ''' </summary>
    Public infoString As Istr

    ''' <summary>
    ''' Names of installed families that support Regular style, kept in InstalledFontCollection
    ''' order. lbxFont lists the same array, so infoString.fontNo is both the list index and the
    ''' array index.
    ''' </summary>
    Public listFont() As String
    Dim shiftOn As Boolean

    ''' <summary>
    ''' Caption run mode and direction. main decrements loopNum on every wrap or random jump.
    ''' </summary>
    Public exeMode As em
    ''' <summary>
    ''' Sub-image movement settings. main reads only move and nudShiftStep from it.
    ''' </summary>
    Public exeModeS1 As em
    ''' <summary>
    ''' 201 slots. setCol fills indices 0 to 140, and lbxFontColor lists them in the same order, so
    ''' infoString.fontCol_No indexes this array directly.
    ''' </summary>
    Public infoColor(200) As ic
    Public infoLicense As il

    ''' <summary>
    ''' Key text that saveConf_Encry and loadConf_Encry pass to EncryptString and DecryptString.
    ''' Files written with one value usually fail to decrypt with another and then read back as an
    ''' empty string.
    ''' </summary>
    Private Const password As String = "YOUR_PASSWORD_HERE"

    Private Sub Form1_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' VB.NET close other form from current winods form
        shiftOn = False
        ' Setting this ends a pending WaitMsec and the main loop, in non-stop mode too. The
        ' forms are closed inside Try because they may already be closed.
        EmergencyStop = True
        ' Each Close sits in its own Try, so an exception from Form3 does not stop Form4 from
        ' being closed.
        Try
            Form3.Close()
        Catch ex As Exception
        End Try
        Try
            Form4.Close()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Writes named colours with their RGB bytes into infoColor in list order. It returns the last
    ''' index written, not the count: after the final entry i is 140, so Form1_Load's For 0 To cnt
    ''' adds 141 names. Index 52 is "GReen" (0, 128, 0), the colour Form1_Load preselects. Names
    ''' keep their spelling and capitalisation exactly as written, since they are shown as is in
    ''' lbxFontColor.
    ''' </summary>
    Function setCol() As Int16

        ' i is raised by one before each entry after the first, so entry n lands at index n.
        ' Writing past infoColor's upper bound of 200 would throw IndexOutOfRangeException.
        Dim i As Int16
        i = 0
        infoColor(i).name = "AliceBlue"
        infoColor(i).R = 240
        infoColor(i).G = 248
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "AntiqueWhite"
        infoColor(i).R = 250
        infoColor(i).G = 235
        infoColor(i).B = 215

        i = i + 1
        infoColor(i).name = "Aqua"
        infoColor(i).R = 0
        infoColor(i).G = 255
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "AquamaRine"
        infoColor(i).R = 127
        infoColor(i).G = 255
        infoColor(i).B = 212

        i = i + 1
        infoColor(i).name = "AzuRe"
        infoColor(i).R = 240
        infoColor(i).G = 255
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "BeiGe"
        infoColor(i).R = 245
        infoColor(i).G = 245
        infoColor(i).B = 220

        i = i + 1
        infoColor(i).name = "Bisque"
        infoColor(i).R = 255
        infoColor(i).G = 228
        infoColor(i).B = 196


        i = i + 1
        infoColor(i).name = "Black"
        infoColor(i).R = 0
        infoColor(i).G = 0
        infoColor(i).B = 0


        i = i + 1
        infoColor(i).name = "BlanchedAlmond"
        infoColor(i).R = 255
        infoColor(i).G = 235
        infoColor(i).B = 205

        i = i + 1
        infoColor(i).name = "Blue"
        infoColor(i).R = 0
        infoColor(i).G = 0
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "BlueViolet"
        infoColor(i).R = 138
        infoColor(i).G = 43
        infoColor(i).B = 226

        i = i + 1
        infoColor(i).name = "BRown"
        infoColor(i).R = 165
        infoColor(i).G = 42
        infoColor(i).B = 42

        i = i + 1
        infoColor(i).name = "BuRlyWood"
        infoColor(i).R = 222
        infoColor(i).G = 184
        infoColor(i).B = 135


        i = i + 1
        infoColor(i).name = "CadetBlue"
        infoColor(i).R = 95
        infoColor(i).G = 158
        infoColor(i).B = 160

        i = i + 1
        infoColor(i).name = "ChaRtReuse"
        infoColor(i).R = 127
        infoColor(i).G = 255
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "Chocolate"
        infoColor(i).R = 210
        infoColor(i).G = 105
        infoColor(i).B = 30

        i = i + 1
        infoColor(i).name = "CoRal"
        infoColor(i).R = 255
        infoColor(i).G = 127
        infoColor(i).B = 80

        i = i + 1
        infoColor(i).name = "CoRnfloweRBlue"
        infoColor(i).R = 100
        infoColor(i).G = 149
        infoColor(i).B = 237

        i = i + 1
        infoColor(i).name = "CoRnsilk"
        infoColor(i).R = 255
        infoColor(i).G = 248
        infoColor(i).B = 220

        i = i + 1
        infoColor(i).name = "CRimson"
        infoColor(i).R = 220
        infoColor(i).G = 20
        infoColor(i).B = 60

        i = i + 1
        infoColor(i).name = "Cyan"
        infoColor(i).R = 0
        infoColor(i).G = 255
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "DaRkBlue"
        infoColor(i).R = 0
        infoColor(i).G = 0
        infoColor(i).B = 139

        i = i + 1
        infoColor(i).name = "DaRkCyan"
        infoColor(i).R = 0
        infoColor(i).G = 139
        infoColor(i).B = 139

        i = i + 1
        infoColor(i).name = "DakGoldenRod"
        infoColor(i).R = 184
        infoColor(i).G = 134
        infoColor(i).B = 11

        i = i + 1
        infoColor(i).name = "DaRkGoldenRod"
        infoColor(i).R = 184
        infoColor(i).G = 134
        infoColor(i).B = 11

        i = i + 1
        infoColor(i).name = "DaRkGRay"
        infoColor(i).R = 169
        infoColor(i).G = 169
        infoColor(i).B = 169

        i = i + 1
        infoColor(i).name = "DaRkGReen"
        infoColor(i).R = 0
        infoColor(i).G = 100
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "DaRkKhaki"
        infoColor(i).R = 189
        infoColor(i).G = 183
        infoColor(i).B = 107

        i = i + 1
        infoColor(i).name = "DaRkMaGenta"
        infoColor(i).R = 139
        infoColor(i).G = 0
        infoColor(i).B = 139

        i = i + 1
        infoColor(i).name = "DaRkOliveGReen"
        infoColor(i).R = 85
        infoColor(i).G = 107
        infoColor(i).B = 47

        i = i + 1
        infoColor(i).name = "DaRkORanGe"
        infoColor(i).R = 255
        infoColor(i).G = 140
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "DaRkORchid"
        infoColor(i).R = 153
        infoColor(i).G = 50
        infoColor(i).B = 204

        i = i + 1
        infoColor(i).name = "DaRkRed"
        infoColor(i).R = 139
        infoColor(i).G = 0
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "DaRkSalmon"
        infoColor(i).R = 233
        infoColor(i).G = 150
        infoColor(i).B = 122

        i = i + 1
        infoColor(i).name = "DaRkSeaGReen"
        infoColor(i).R = 143
        infoColor(i).G = 188
        infoColor(i).B = 139

        i = i + 1
        infoColor(i).name = "DaRkSlateBlue"
        infoColor(i).R = 72
        infoColor(i).G = 61
        infoColor(i).B = 139

        i = i + 1
        infoColor(i).name = "DaRkSlateGRay"
        infoColor(i).R = 47
        infoColor(i).G = 79
        infoColor(i).B = 79

        i = i + 1
        infoColor(i).name = "DaRkTuRquoise"
        infoColor(i).R = 0
        infoColor(i).G = 206
        infoColor(i).B = 209

        i = i + 1
        infoColor(i).name = "DaRkViolet"
        infoColor(i).R = 148
        infoColor(i).G = 0
        infoColor(i).B = 211

        i = i + 1
        infoColor(i).name = "DeepPink"
        infoColor(i).R = 255
        infoColor(i).G = 20
        infoColor(i).B = 147

        i = i + 1
        infoColor(i).name = "DeepSkyBlue"
        infoColor(i).R = 0
        infoColor(i).G = 191
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "DimGRay"
        infoColor(i).R = 105
        infoColor(i).G = 105
        infoColor(i).B = 105

        i = i + 1
        infoColor(i).name = "DodGeRBlue"
        infoColor(i).R = 30
        infoColor(i).G = 144
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "FiReBRick"
        infoColor(i).R = 178
        infoColor(i).G = 34
        infoColor(i).B = 34

        i = i + 1
        infoColor(i).name = "FloRalWhite"
        infoColor(i).R = 255
        infoColor(i).G = 250
        infoColor(i).B = 240

        i = i + 1
        infoColor(i).name = "FoRestGReen"
        infoColor(i).R = 34
        infoColor(i).G = 139
        infoColor(i).B = 34

        i = i + 1
        infoColor(i).name = "Fuchsia"
        infoColor(i).R = 255
        infoColor(i).G = 0
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "GainsBoRo"
        infoColor(i).R = 220
        infoColor(i).G = 220
        infoColor(i).B = 220

        i = i + 1
        infoColor(i).name = "GhostWhite"
        infoColor(i).R = 248
        infoColor(i).G = 248
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "Gold"
        infoColor(i).R = 255
        infoColor(i).G = 215
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "GoldenRod"
        infoColor(i).R = 218
        infoColor(i).G = 165
        infoColor(i).B = 32

        i = i + 1
        infoColor(i).name = "GRay"
        infoColor(i).R = 128
        infoColor(i).G = 128
        infoColor(i).B = 128

        i = i + 1
        infoColor(i).name = "GReen"
        infoColor(i).R = 0
        infoColor(i).G = 128
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "GReenYellow"
        infoColor(i).R = 173
        infoColor(i).G = 255
        infoColor(i).B = 47

        i = i + 1
        infoColor(i).name = "Honeydew"
        infoColor(i).R = 240
        infoColor(i).G = 255
        infoColor(i).B = 240

        i = i + 1
        infoColor(i).name = "HotPink"
        infoColor(i).R = 255
        infoColor(i).G = 105
        infoColor(i).B = 180

        i = i + 1
        infoColor(i).name = "IndianRed"
        infoColor(i).R = 205
        infoColor(i).G = 92
        infoColor(i).B = 92

        i = i + 1
        infoColor(i).name = "IndiGo"
        infoColor(i).R = 75
        infoColor(i).G = 0
        infoColor(i).B = 130

        i = i + 1
        infoColor(i).name = "IvoRy"
        infoColor(i).R = 255
        infoColor(i).G = 255
        infoColor(i).B = 240

        i = i + 1
        infoColor(i).name = "Khaki"
        infoColor(i).R = 240
        infoColor(i).G = 230
        infoColor(i).B = 140

        i = i + 1
        infoColor(i).name = "LavendeR"
        infoColor(i).R = 230
        infoColor(i).G = 230
        infoColor(i).B = 250

        i = i + 1
        infoColor(i).name = "LavendeRBlush"
        infoColor(i).R = 255
        infoColor(i).G = 240
        infoColor(i).B = 245

        i = i + 1
        infoColor(i).name = "LawnGReen"
        infoColor(i).R = 124
        infoColor(i).G = 252
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "LemonChiffon"
        infoColor(i).R = 255
        infoColor(i).G = 250
        infoColor(i).B = 205

        i = i + 1
        infoColor(i).name = "LiGhtBlue"
        infoColor(i).R = 173
        infoColor(i).G = 216
        infoColor(i).B = 230

        i = i + 1
        infoColor(i).name = "LiGhtCoRal"
        infoColor(i).R = 240
        infoColor(i).G = 128
        infoColor(i).B = 128

        i = i + 1
        infoColor(i).name = "LiGhtCyan"
        infoColor(i).R = 224
        infoColor(i).G = 255
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "LiGhtGoldenRodYellow"
        infoColor(i).R = 250
        infoColor(i).G = 250
        infoColor(i).B = 210

        i = i + 1
        infoColor(i).name = "LiGhtGRay"
        infoColor(i).R = 211
        infoColor(i).G = 211
        infoColor(i).B = 211

        i = i + 1
        infoColor(i).name = "LiGhtGReen"
        infoColor(i).R = 144
        infoColor(i).G = 238
        infoColor(i).B = 144

        i = i + 1
        infoColor(i).name = "LiGhtPink"
        infoColor(i).R = 255
        infoColor(i).G = 182
        infoColor(i).B = 193

        i = i + 1
        infoColor(i).name = "LiGhtSalmon"
        infoColor(i).R = 255
        infoColor(i).G = 160
        infoColor(i).B = 122

        i = i + 1
        infoColor(i).name = "LiGhtSeaGReen"
        infoColor(i).R = 32
        infoColor(i).G = 178
        infoColor(i).B = 170

        i = i + 1
        infoColor(i).name = "LiGhtSkyBlue"
        infoColor(i).R = 135
        infoColor(i).G = 206
        infoColor(i).B = 250

        i = i + 1
        infoColor(i).name = "LiGhtSlateGRay"
        infoColor(i).R = 119
        infoColor(i).G = 136
        infoColor(i).B = 153

        i = i + 1
        infoColor(i).name = "LiGhtSteelBlue"
        infoColor(i).R = 176
        infoColor(i).G = 196
        infoColor(i).B = 222

        i = i + 1
        infoColor(i).name = "LiGhtYellow"
        infoColor(i).R = 255
        infoColor(i).G = 255
        infoColor(i).B = 224

        i = i + 1
        infoColor(i).name = "Lime"
        infoColor(i).R = 0
        infoColor(i).G = 255
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "LimeGReen"
        infoColor(i).R = 50
        infoColor(i).G = 205
        infoColor(i).B = 50

        i = i + 1
        infoColor(i).name = "Linen"
        infoColor(i).R = 250
        infoColor(i).G = 240
        infoColor(i).B = 230

        i = i + 1
        infoColor(i).name = "MaGenta"
        infoColor(i).R = 255
        infoColor(i).G = 0
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "MaRoon"
        infoColor(i).R = 128
        infoColor(i).G = 0
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "MediumAquamaRine"
        infoColor(i).R = 102
        infoColor(i).G = 205
        infoColor(i).B = 170

        i = i + 1
        infoColor(i).name = "MediumBlue"
        infoColor(i).R = 0
        infoColor(i).G = 0
        infoColor(i).B = 205

        i = i + 1
        infoColor(i).name = "MediumORchid"
        infoColor(i).R = 186
        infoColor(i).G = 85
        infoColor(i).B = 211

        i = i + 1
        infoColor(i).name = "MediumPuRple"
        infoColor(i).R = 147
        infoColor(i).G = 112
        infoColor(i).B = 219

        i = i + 1
        infoColor(i).name = "MediumSeaGReen"
        infoColor(i).R = 60
        infoColor(i).G = 179
        infoColor(i).B = 113

        i = i + 1
        infoColor(i).name = "MediumSlateBlue"
        infoColor(i).R = 123
        infoColor(i).G = 104
        infoColor(i).B = 238

        i = i + 1
        infoColor(i).name = "MediumSpRinGGReen"
        infoColor(i).R = 0
        infoColor(i).G = 250
        infoColor(i).B = 154

        i = i + 1
        infoColor(i).name = "MediumTuRquoise"
        infoColor(i).R = 72
        infoColor(i).G = 209
        infoColor(i).B = 204

        i = i + 1
        infoColor(i).name = "MediumVioletRed"
        infoColor(i).R = 199
        infoColor(i).G = 21
        infoColor(i).B = 133

        i = i + 1
        infoColor(i).name = "MidniGhtBlue"
        infoColor(i).R = 25
        infoColor(i).G = 25
        infoColor(i).B = 112

        i = i + 1
        infoColor(i).name = "MintCReam"
        infoColor(i).R = 245
        infoColor(i).G = 255
        infoColor(i).B = 250

        i = i + 1
        infoColor(i).name = "MistyRose"
        infoColor(i).R = 255
        infoColor(i).G = 228
        infoColor(i).B = 225
        i = i + 1
        infoColor(i).name = "Moccasin"
        infoColor(i).R = 255
        infoColor(i).G = 228
        infoColor(i).B = 181

        i = i + 1
        infoColor(i).name = "NavajoWhite"
        infoColor(i).R = 255
        infoColor(i).G = 222
        infoColor(i).B = 173

        i = i + 1
        infoColor(i).name = "Navy"
        infoColor(i).R = 0
        infoColor(i).G = 0
        infoColor(i).B = 128

        i = i + 1
        infoColor(i).name = "OldLace"
        infoColor(i).R = 253
        infoColor(i).G = 245
        infoColor(i).B = 230

        i = i + 1
        infoColor(i).name = "Olive"
        infoColor(i).R = 128
        infoColor(i).G = 128
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "OliveDRaB"
        infoColor(i).R = 107
        infoColor(i).G = 142
        infoColor(i).B = 35

        i = i + 1
        infoColor(i).name = "ORanGe"
        infoColor(i).R = 255
        infoColor(i).G = 165
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "ORanGeRed"
        infoColor(i).R = 255
        infoColor(i).G = 69
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "ORchid"
        infoColor(i).R = 218
        infoColor(i).G = 112
        infoColor(i).B = 214

        i = i + 1
        infoColor(i).name = "PaleGoldenRod"
        infoColor(i).R = 238
        infoColor(i).G = 232
        infoColor(i).B = 170

        i = i + 1
        infoColor(i).name = "PaleGReen"
        infoColor(i).R = 152
        infoColor(i).G = 251
        infoColor(i).B = 152

        i = i + 1
        infoColor(i).name = "PaleTuRquoise"
        infoColor(i).R = 175
        infoColor(i).G = 238
        infoColor(i).B = 238

        i = i + 1
        infoColor(i).name = "PaleVioletRed"
        infoColor(i).R = 219
        infoColor(i).G = 112
        infoColor(i).B = 147

        i = i + 1
        infoColor(i).name = "PapayaWhip"
        infoColor(i).R = 255
        infoColor(i).G = 239
        infoColor(i).B = 213

        i = i + 1
        infoColor(i).name = "PeachPuff"
        infoColor(i).R = 255
        infoColor(i).G = 218
        infoColor(i).B = 185

        i = i + 1
        infoColor(i).name = "PeRu"
        infoColor(i).R = 205
        infoColor(i).G = 133
        infoColor(i).B = 63

        i = i + 1
        infoColor(i).name = "Pink"
        infoColor(i).R = 255
        infoColor(i).G = 192
        infoColor(i).B = 203

        i = i + 1
        infoColor(i).name = "Plum"
        infoColor(i).R = 221
        infoColor(i).G = 160
        infoColor(i).B = 221

        i = i + 1
        infoColor(i).name = "PowdeRBlue"
        infoColor(i).R = 176
        infoColor(i).G = 224
        infoColor(i).B = 230

        i = i + 1
        infoColor(i).name = "PuRple"
        infoColor(i).R = 128
        infoColor(i).G = 0
        infoColor(i).B = 128

        i = i + 1
        infoColor(i).name = "Red"
        infoColor(i).R = 255
        infoColor(i).G = 0
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "RosyBRown"
        infoColor(i).R = 188
        infoColor(i).G = 143
        infoColor(i).B = 143

        i = i + 1
        infoColor(i).name = "RoyalBlue"
        infoColor(i).R = 65
        infoColor(i).G = 105
        infoColor(i).B = 225

        i = i + 1
        infoColor(i).name = "SaddleBRown"
        infoColor(i).R = 139
        infoColor(i).G = 69
        infoColor(i).B = 19

        i = i + 1
        infoColor(i).name = "Salmon"
        infoColor(i).R = 250
        infoColor(i).G = 128
        infoColor(i).B = 114

        i = i + 1
        infoColor(i).name = "SandyBRown"
        infoColor(i).R = 244
        infoColor(i).G = 164
        infoColor(i).B = 96

        i = i + 1
        infoColor(i).name = "SeaGReen"
        infoColor(i).R = 46
        infoColor(i).G = 139
        infoColor(i).B = 87

        i = i + 1
        infoColor(i).name = "SeaShell"
        infoColor(i).R = 255
        infoColor(i).G = 245
        infoColor(i).B = 238

        i = i + 1
        infoColor(i).name = "Sienna"
        infoColor(i).R = 160
        infoColor(i).G = 82
        infoColor(i).B = 45

        i = i + 1
        infoColor(i).name = "SilveR"
        infoColor(i).R = 192
        infoColor(i).G = 192
        infoColor(i).B = 192

        i = i + 1
        infoColor(i).name = "SkyBlue"
        infoColor(i).R = 135
        infoColor(i).G = 206
        infoColor(i).B = 235

        i = i + 1
        infoColor(i).name = "SlateBlue"
        infoColor(i).R = 106
        infoColor(i).G = 90
        infoColor(i).B = 205

        i = i + 1
        infoColor(i).name = "SlateGRay"
        infoColor(i).R = 112
        infoColor(i).G = 128
        infoColor(i).B = 144

        i = i + 1
        infoColor(i).name = "Snow"
        infoColor(i).R = 255
        infoColor(i).G = 250
        infoColor(i).B = 250

        i = i + 1
        infoColor(i).name = "SpRinGGReen"
        infoColor(i).R = 0
        infoColor(i).G = 255
        infoColor(i).B = 127

        i = i + 1
        infoColor(i).name = "SteelBlue"
        infoColor(i).R = 70
        infoColor(i).G = 130
        infoColor(i).B = 180

        i = i + 1
        infoColor(i).name = "Tan"
        infoColor(i).R = 210
        infoColor(i).G = 180
        infoColor(i).B = 140

        i = i + 1
        infoColor(i).name = "Teal"
        infoColor(i).R = 0
        infoColor(i).G = 128
        infoColor(i).B = 128

        i = i + 1
        infoColor(i).name = "Thistle"
        infoColor(i).R = 216
        infoColor(i).G = 191
        infoColor(i).B = 216

        i = i + 1
        infoColor(i).name = "Tomato"
        infoColor(i).R = 255
        infoColor(i).G = 99
        infoColor(i).B = 71

        i = i + 1
        infoColor(i).name = "TuRquoise"
        infoColor(i).R = 64
        infoColor(i).G = 224
        infoColor(i).B = 208

        i = i + 1
        infoColor(i).name = "Violet"
        infoColor(i).R = 238
        infoColor(i).G = 130
        infoColor(i).B = 238

        i = i + 1
        infoColor(i).name = "Wheat"
        infoColor(i).R = 245
        infoColor(i).G = 222
        infoColor(i).B = 179

        i = i + 1
        infoColor(i).name = "White"
        infoColor(i).R = 255
        infoColor(i).G = 255
        infoColor(i).B = 255

        i = i + 1
        infoColor(i).name = "WhiteSmoke"
        infoColor(i).R = 245
        infoColor(i).G = 245
        infoColor(i).B = 245

        i = i + 1
        infoColor(i).name = "Yellow"
        infoColor(i).R = 255
        infoColor(i).G = 255
        infoColor(i).B = 0

        i = i + 1
        infoColor(i).name = "YellowGReen"
        infoColor(i).R = 154
        infoColor(i).G = 205
        infoColor(i).B = 50

        Return i
    End Function
    ''' <summary>
    ''' The order here matters. Lists are filled before Form2 is shown, and getDisplayInfo runs
    ''' before the origin spinner maxima are taken from infoDisplay.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        infoLicense.softWareName = "MonitorDecorator"
        infoLicense.Ver = "0.1"
        infoLicense.copyLight = "contact@mail.example"

        Me.Text = "設定"
        lblTelop.Text = "テロップ"
        Form3.lblTelop.Text = "テロップ"
        shiftOn = False

        ' Cleared so the first Timer1 tick does not find a raised flag and close every form.
        EmergencyStop = False

        ' All mode flags start False until Form2 or a loaded file sets them. With all three False,
        ' main leaves LimitTime.sec at 0, so only loopNum falling below zero or EmergencyStop ends
        ' a run.
        exeMode.modeLoop = False
        exeMode.modeTime = False
        exeMode.modeNonStop = False

        tbx.Focus()

        ' InstalledFontCollection lists the font families installed on the system.
        Dim icf As New System.Drawing.Text.InstalledFontCollection()
        Dim ffList As System.Drawing.FontFamily() = icf.Families

        ' Scratch buffer with 1001 slots. i counts the families that qualify.
        Dim list(1000) As String
        Dim i, j As Int16
        For Each ff As FontFamily In ffList
            ' Keeping only families with a Regular style lets main_SetUp's style 0 case build a
            ' Font with the default style. The Font constructor throws ArgumentException for a
            ' family without it.
            If ff.IsStyleAvailable(FontStyle.Regular) Then

                list(i) = ff.Name
                i = i + 1
            End If

        Next
        ' Trims the array to the exact count. For example, 250 qualifying families leave i at 250
        ' and listFont with indices 0 to 249. With none, ReDim to -1 gives an empty array.
        ReDim listFont(i - 1)

        For j = 0 To listFont.Length - 1
            listFont(j) = list(j)
        Next

        Form2.lbxFont.Items.AddRange(listFont)
        ' Preselects the family at index 101 as the default. The list must hold more than 101
        ' entries, or SetSelected throws ArgumentOutOfRangeException.
        Form2.lbxFont.SetSelected(101, True)

        ' The style list order is 0 Regular, 1 Bold, 2 Italic, 3 Bold plus Italic.
        ' infoString.fontStyle stores this index, and main_SetUp's Select Case decodes it.
        Form2.lbxStyle.Items.Add("Nomal")
        Form2.lbxStyle.Items.Add("Bold")
        Form2.lbxStyle.Items.Add("Italic")
        Form2.lbxStyle.Items.Add(" BoldItalic")
        Form2.lbxStyle.SetSelected(0, True)

        ' The label's designer position becomes the default caption position until a settings file
        ' or Form2 replaces it.
        infoString.posTelop.X = lblTelop.Location.X
        infoString.posTelop.Y = lblTelop.Location.Y
        Dim cnt As Int16

        ' cnt is the last filled index, so the loop below runs to cnt inclusive.
        cnt = setCol()

        For j = 0 To cnt
            Form2.lbxFontColor.Items.Add(infoColor(j).name)
        Next

        ' Preselects index 52 of the colour list, which setCol fills with "GReen".
        Form2.lbxFontColor.SetSelected(52, True)

        getDisplayInfo()


        Me.WindowState = FormWindowState.Minimized
        Form2.Show()
        ' The origin spinners are capped at the display size, so a main image origin cannot be
        ' entered beyond the current screen's width or height.
        Form2.nudPosOrgX1.Maximum = infoDisplay.width
        Form2.nudPosOrgY1.Maximum = infoDisplay.height
        ' VB.NET Windows Execute Timer
        ' Timerを1000ミリ秒とする
        Timer1.Interval = 1000
        ' Ticks once a second and reacts only to EmergencyStop, so a raised flag closes the forms
        ' within about a second.
        Timer1.Start()

    End Sub
    ''' <summary>
    ''' Escape closes Form3, Form2 and this form. Arrow keys are only logged, and every other key is
    ''' ignored.
    ''' </summary>
    Private Sub tbx_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) _
        Handles tbx.PreviewKeyDown
        ' Any exception from closing the forms is swallowed, so the key handler never throws.
        Try


            Select Case e.KeyCode
                Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                    '矢印キーが押されたとき
                    Console.WriteLine("矢印キーが押されました。")
                Case Keys.Escape
                    'ESCキーが押されたとき
                    Console.WriteLine("ESCキーが押されました。")
                    ' IsInputKey marks Escape as ordinary input for tbx instead of a dialog key,
                    ' so tbx_KeyDown also receives it.
                    e.IsInputKey = True
                    Form3.Close()
                    Form2.Close()
                    Me.Close()

                Case Else
            End Select
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Mono raises PreviewKeyDown only from its own message loop, not from the DoEvents that main
    ''' runs on. During a run Escape therefore arrives here and raises EmergencyStop: main returns
    ''' and the 実行 handler closes the windows.
    ''' </summary>
    Private Sub tbx_KeyDown(sender As Object, e As KeyEventArgs) Handles tbx.KeyDown
        If e.KeyCode = Keys.Escape Then EmergencyStop = True
    End Sub
    ''' <summary>
    ''' Screen.FromControl returns the screen that holds the largest part of this form. Its bounds
    ''' are in virtual-screen coordinates, so posStart is not zero on a secondary monitor. For
    ''' example, a monitor placed right of a 1920-wide primary gives posStart.X = 1920. width and
    ''' height are Int16.
    ''' </summary>
    Sub getDisplayInfo()

        Dim scr As Screen = Screen.FromControl(Me)
        infoDisplay.posStart.X = scr.Bounds.X
        infoDisplay.posStart.Y = scr.Bounds.Y
        infoDisplay.width = scr.Bounds.Width
        infoDisplay.height = scr.Bounds.Height

    End Sub

    ''' <summary>
    ''' main returns only after its loop ends, with events pumped the whole time. Everything is then
    ''' closed, so one run ends the application. Without an image file nothing runs or closes, and
    ''' the settings can be mended.
    ''' </summary>
    Private Sub btnExe_Click(sender As Object, e As EventArgs) Handles btnExe.Click

        ' main_SetUp must come first, because main takes the caption's start point from the label
        ' position it sets and relies on the images it loads.
        If Not main_SetUp() Then Exit Sub
        main()
        Form3.Close()
        Form2.Close()
        Me.Close()

    End Sub
    Private Sub btnStting_Click(sender As Object, e As EventArgs) Handles btnStting.Click

        ' Display bounds are refreshed first, in case the form has moved to another screen since
        ' loading.
        getDisplayInfo()
        Form2.Show()

    End Sub
    ''' <summary>Returns False, with nothing run, when no image file exists.</summary>
    Function main_SetUp() As Boolean

        ' Strips the caption and border so the form is just the main image, sized exactly to
        ' infoImgFile0.imgSize.
        Me.ControlBox = False
        Me.Text = ""
        Me.FormBorderStyle = FormBorderStyle.None
        Me.Width = infoImgFile0.imgSize.Width
        Me.Height = infoImgFile0.imgSize.Height

        getDisplayInfo()
        Dim fPos As New Point

        ' The saved origin is used only when the screen is larger than the image on that axis. For
        ' example, on a 1920-wide screen an 800-wide image with pos.X 300 goes to Left 300, while
        ' a 2000-wide image goes to 0.
        If infoDisplay.width <= infoImgFile0.imgSize.Width Then
            fPos.X = 0
        Else
            fPos.X = infoImgFile0.pos.X
        End If

        If infoDisplay.height <= infoImgFile0.imgSize.Height Then
            fPos.Y = 0
        Else
            fPos.Y = infoImgFile0.pos.Y
        End If

        Me.Left = fPos.X
        Me.Top = fPos.Y

        ' The default image stands in for a main image file that is gone. Path.Combine names it
        ' with the system's separator, which Bitmap needs under Mono.
        Dim defaultImg As String = System.IO.Path.Combine(System.IO.Directory.GetCurrentDirectory(), "img", "img.jpg")
        ' An existing main image path is kept as is. The default image is tried only when it is
        ' missing.
        If (System.IO.File.Exists(infoImgFile0.path)) Then

        ElseIf System.IO.File.Exists(defaultImg) Then
            infoImgFile0.path = defaultImg
        Else
            ' By this point the form is already borderless and resized. The image, the stacking
            ' order and the caption are still unset.
            MsgBox("イメージファイルが存在しません")
            Return False
        End If

        ' Form2.hoseiBmp receives the bitmap before transparency is applied, so whatever it
        ' changes is in place before white is keyed out.
        Dim bmp As New  _
            System.Drawing.Bitmap(infoImgFile0.path)
        Form2.hoseiBmp(bmp)
        Dim c As Color = Color.White
        ' MakeTransparent clears white pixels in the bitmap. Setting the same white as BackColor
        ' and TransparencyKey makes those areas of the window see-through.
        bmp.MakeTransparent(c)
        Me.BackgroundImage = bmp
        Me.BackColor = c

        'TransparencyKeyプロパティに設定した色の部分が抜ける
        Me.TransparencyKey = c

        ' The sub-image gets the same treatment on Form4: hoseiBmp, then white made transparent
        ' and used as Form4's transparency key.
        Dim bmpSub As New  _
            System.Drawing.Bitmap(infoImgFile1.path)
        Form2.hoseiBmp(bmpSub)
        bmpSub.MakeTransparent(c)
        Form4.BackgroundImage = bmpSub
        Form4.BackColor = c
        Form4.TransparencyKey = c

        ' tbx is placed beyond the form's width, so it lies outside the visible image yet can
        ' still hold keyboard focus for Escape.
        tbx.Location = New Point(infoImgFile0.imgSize.Width + 50, infoImgFile0.imgSize.Height)

        Me.WindowState = FormWindowState.Normal

        ' Form2 is flagged and minimized, Form3 is closed and both buttons are hidden, so only the
        ' images and caption remain visible during the run.
        Form2.flgExeOn = True
        Form2.WindowState = FormWindowState.Minimized
        Form3.Close()
        btnStting.Visible = False
        btnExe.Visible = False

        ' Stacks this form and Form4 according to infoImgFile1.front before the caption is shown.
        setFrontBack()

        lblTelop.Text = infoString.str
        ' Values outside 0 to 3 match no case and leave the label's font unchanged. fontNo must be
        ' a valid index into listFont.
        Select Case (infoString.fontStyle)
            Case 0
                lblTelop.Font = New System.Drawing.Font(listFont(infoString.fontNo), infoString.fontSize)
            Case 1
                lblTelop.Font = New System.Drawing.Font(listFont(infoString.fontNo), infoString.fontSize, FontStyle.Bold)
            Case 2
                lblTelop.Font = New System.Drawing.Font(listFont(infoString.fontNo), infoString.fontSize, FontStyle.Italic)
            Case 3
                lblTelop.Font = New System.Drawing.Font(listFont(infoString.fontNo), infoString.fontSize, FontStyle.Bold Or FontStyle.Italic)
        End Select

        lblTelop.Visible = True
        ' main reads this position back as telopOrg and returns the caption to it after each wrap.
        lblTelop.Location = New Point(infoString.posTelop.X, infoString.posTelop.Y)
        lblTelop.BringToFront()
        ' Focus goes back to tbx so Escape reaches its key handlers while main runs.
        tbx.Focus()
        shiftOn = True
        Return True

    End Function
    ''' <summary>
    ''' Called once in main_SetUp and again whenever main resets or jumps the sub-image or jumps the
    ''' caption, so the order chosen by infoImgFile1.front is restored.
    ''' </summary>
    Sub setFrontBack()

        ' The window given TopMost last is then brought to the front, above the other, since
        ' setting TopMost to a value it already has moves nothing. DoEvents lets the first change
        ' be processed before the second one. For front, Form4 ends above this form; otherwise
        ' only this form stays topmost.
        If infoImgFile1.front Then
            Me.TopMost = True
            System.Windows.Forms.Application.DoEvents()
            Form4.TopMost = infoImgFile1.front
            Form4.BringToFront()
        Else
            Form4.TopMost = infoImgFile1.front
            System.Windows.Forms.Application.DoEvents()
            Me.TopMost = True
            Me.BringToFront()

        End If


    End Sub
    ''' <summary>
    ''' Runs the whole show on the UI thread. Each pass steps the caption, steps the sub-image,
    ''' checks whether the windows are still visible, and pumps events for 50 ms in WaitMsec. It
    ''' returns only when the loop condition ends it.
    ''' </summary>
    Sub main()
        ' Captured after main_SetUp placed the label at posTelop. Each wrap of a directional move
        ' returns the caption here.
        Dim telopOrg As Point
        telopOrg.X = lblTelop.Location.X
        telopOrg.Y = lblTelop.Location.Y
        Dim LimitTime As ltc

        ' In loop mode LimitTime.sec is fixed at 1 and never updated, so only loopNum falling
        ' below zero can end the run.
        If exeMode.modeLoop Then
            LimitTime.sec = 1

        ElseIf exeMode.modeTime Then
            ' In time mode loopNum is pinned to 1 here and again on every pass, so wraps never end
            ' the run. CalLimit sets the end time to now plus TimeSec seconds.
            exeMode.loopNum = 1
            CalLimit(LimitTime.Limit, exeMode.TimeSec)
        End If

        Dim pTelop2, pImg, pImg2 As New Point

        pTelop2 = New Point(lblTelop.Location.X, lblTelop.Location.Y)

        ' Starting position of the sub-image. Each directional reset sends the spinners back to
        ' it.
        pImg2.X = infoImgFile1.pos.X
        pImg2.Y = infoImgFile1.pos.Y

        ' i counts passes for random jumps, and j0 is the pass threshold. Both random branches
        ' below advance the same i.
        Dim i As Int16
        Dim j0 As Double

        ' The loop ends when the time has run out or loopNum is below zero, provided non-stop mode
        ' is off, or whenever EmergencyStop is raised. For example, loop mode with loopNum 2 ends
        ' after the third wrap, as loopNum goes 2, 1, 0, -1.
        Do

            ' An exception in a caption step is swallowed and the pass carries on to the sub-image
            ' step.
            Try

                ' Only the first True flag in the order R2L, L2R, U2D, D2U, Random acts. With
                ' move.Non alone, no branch runs and the caption stays still.
                If (exeMode.move.R2L) Then
                    ' The caption wraps once its right edge has passed the form's left edge. For
                    ' example, a 300-wide label wraps at X = -301, since -301 + 300 < 0.
                    If (lblTelop.Size.Width + lblTelop.Location.X) < 0 Then
                        lblTelop.Location = New Point(telopOrg.X, telopOrg.Y)
                        lblTelop.BringToFront()
                        ' Every wrap counts as one loop toward exeMode.loopNum.
                        exeMode.loopNum -= 1
                    Else
                        lblTelop.Location = New Point(lblTelop.Location.X - exeMode.nudShiftStep, lblTelop.Location.Y)
                    End If

                ElseIf (exeMode.move.L2R) Then
                    ' L2R wraps once the left edge has moved past the form's right edge, meaning X
                    ' is greater than Me.Width.
                    If (Me.Width < lblTelop.Location.X) Then
                        lblTelop.Location = New Point(telopOrg.X, telopOrg.Y)
                        lblTelop.BringToFront()
                        exeMode.loopNum -= 1
                    Else
                        lblTelop.Location = New Point(lblTelop.Location.X + exeMode.nudShiftStep, lblTelop.Location.Y)
                    End If

                ElseIf (exeMode.move.U2D) Then
                    ' U2D wraps once the top edge is below the form's bottom edge.
                    If (Me.Height < lblTelop.Location.Y) Then
                        lblTelop.Location = New Point(telopOrg.X, telopOrg.Y)
                        lblTelop.BringToFront()
                        exeMode.loopNum -= 1
                    Else
                        lblTelop.Location = New Point(lblTelop.Location.X, lblTelop.Location.Y + exeMode.nudShiftStep)
                    End If

                ElseIf (exeMode.move.D2U) Then
                    ' D2U wraps once the bottom edge has risen above the form's top edge.
                    If (lblTelop.Location.Y + lblTelop.Height) < 0 Then
                        lblTelop.Location = New Point(telopOrg.X, telopOrg.Y)
                        lblTelop.BringToFront()
                        exeMode.loopNum -= 1
                    Else
                        lblTelop.Location = New Point(lblTelop.Location.X, lblTelop.Location.Y - exeMode.nudShiftStep)
                    End If

                ElseIf (exeMode.move.Random) Then
                    ' Jumps once more than 50 / nudShiftStep passes have gone by. With step 5, j0
                    ' is 10 and the jump comes on the 11th pass, about 550 ms at 50 ms per pass.
                    ' With step 0, j0 is Double infinity and no jump happens.
                    i += 1
                    j0 = 50 / exeMode.nudShiftStep

                    If j0 < i Then
                        ' intRnd returns values from min to max inclusive, so the label's full
                        ' width and height stay within the form.
                        lblTelop.Location = New Point(intRnd(0, Me.Width - lblTelop.Width), intRnd(0, Me.Height - lblTelop.Height))
                        i = 0
                        setFrontBack()
                        ' In random mode each jump counts as one loop.
                        exeMode.loopNum -= 1
                    End If

                End If

            Catch ex As Exception

            End Try

            ' The sub-image is moved only by setting Form2's spinners, and the next pass reads
            ' infoImgFile1.pos again. It therefore moves only as far as Form2 carries spinner
            ' values back into that field. Sub-image moves never change loopNum.
            Try

                If (exeModeS1.move.R2L) Then
                    ' R2L returns to the starting position once the left edge is at or left of 0.
                    If (infoImgFile1.pos.X <= 0) Then
                        Form2.nudPosImgX1.Value = pImg2.X
                        setFrontBack()
                    ElseIf Form2.nudPosImgX1.Minimum > (infoImgFile1.pos.X - exeModeS1.nudShiftStep) Then
                        Form2.nudPosImgX1.Value = Form2.nudPosImgX1.Minimum
                    Else
                        Form2.nudPosImgX1.Value = infoImgFile1.pos.X - exeModeS1.nudShiftStep
                    End If

                ElseIf (exeModeS1.move.L2R) Then
                    ' Resets once the right edge meets the form's right edge. For example, with
                    ' Me.Width 1000 and a 200-wide image, it resets at X of 800 or more.
                    If ((Me.Width - infoImgFile1.imgSize.Width) <= infoImgFile1.pos.X) Then
                        Form2.nudPosImgX1.Value = pImg2.X
                        setFrontBack()
                    ElseIf Form2.nudPosImgX1.Maximum < (infoImgFile1.pos.X + exeModeS1.nudShiftStep) Then
                        Form2.nudPosImgX1.Value = Form2.nudPosImgX1.Maximum
                    Else
                        Form2.nudPosImgX1.Value = infoImgFile1.pos.X + exeModeS1.nudShiftStep
                    End If
                ElseIf (exeModeS1.move.U2D) Then
                    ' Resets once the bottom edge meets the form's bottom edge, using Me.Height
                    ' minus the image height.
                    If (Me.Height - infoImgFile1.imgSize.Height) <= infoImgFile1.pos.Y Then
                        Form2.nudPosImgY1.Value = pImg2.Y
                        setFrontBack()
                    ElseIf Form2.nudPosImgY1.Maximum < (infoImgFile1.pos.Y + exeModeS1.nudShiftStep) Then
                        Form2.nudPosImgY1.Value = Form2.nudPosImgY1.Maximum
                    Else
                        Form2.nudPosImgY1.Value = infoImgFile1.pos.Y + exeModeS1.nudShiftStep
                    End If

                ElseIf (exeModeS1.move.D2U) Then
                    ' D2U resets once the top edge is at or above 0, clamping at the spinner
                    ' Minimum before that.
                    If (infoImgFile1.pos.Y <= 0) Then
                        Form2.nudPosImgY1.Value = pImg2.Y
                        setFrontBack()
                    ElseIf Form2.nudPosImgY1.Minimum > (infoImgFile1.pos.Y - exeModeS1.nudShiftStep) Then
                        Form2.nudPosImgY1.Value = Form2.nudPosImgY1.Minimum
                    Else
                        Form2.nudPosImgY1.Value = infoImgFile1.pos.Y - exeModeS1.nudShiftStep
                    End If

                ElseIf (exeModeS1.move.Random) Then
                    ' Shares i and the same threshold formula with the caption's random branch,
                    ' using the sub-image's step.
                    i += 1
                    j0 = 50 / exeModeS1.nudShiftStep

                    If j0 < i Then
                        ' X and Y come from two separate random Point expressions, and each keeps
                        ' the whole image within the form on its own axis.
                        Form2.nudPosImgX1.Value = New Point(intRnd(0, Me.Width - infoImgFile1.imgSize.Width), intRnd(0, Me.Height - infoImgFile1.imgSize.Height)).X
                        Form2.nudPosImgY1.Value = New Point(intRnd(0, Me.Width - infoImgFile1.imgSize.Width), intRnd(0, Me.Height - infoImgFile1.imgSize.Height)).Y
                        i = 0
                        setFrontBack()
                    End If
                End If

            Catch ex As Exception

            End Try

            Try


                ' Closing the settings form ends the run. This form's Closing handler raises
                ' EmergencyStop.
                If Form2.Visible = False Then
                    Me.Close()
                End If

            Catch ex As Exception

            End Try
            Try
                ' Once this form is hidden, EmergencyStop ends the pending wait and the loop.
                If Me.Visible = False Then
                    EmergencyStop = True
                End If

            Catch ex As Exception

            End Try
            ' WaitMsec pumps the message queue. Clicks, key presses, Timer1 ticks and closes are
            ' all handled here, in the middle of main.
            WaitMsec(50)

            If exeMode.modeTime Then

                ' DateDiff in seconds gives the time left. For example, with Limit at 12:00:30 and
                ' Now at 12:00:28, sec is 2. It drops below zero only after the limit has passed.
                LimitTime.sec = DateDiff("s", Now, LimitTime.Limit)
                ' Keeps time mode from being ended by the loop count.
                exeMode.loopNum = 1

            End If

        Loop Until ((LimitTime.sec < 0 Or exeMode.loopNum < 0) And exeMode.modeNonStop = False) Or EmergencyStop = True

    End Sub

    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1, so Int of (max - min + 1) * Rnd + min
    ''' lies between min and max inclusive. For example, min 0 and max 9 give a product in [0, 10)
    ''' and a result from 0 to 9.
    ''' </summary>
    Function intRnd(ByVal min As Integer,
                ByVal max As Integer) As Integer
        Dim rndValue As Integer

        rndValue = Int((max - min + 1) * Rnd() + min)

        Return rndValue
    End Function
    ' VB.NET Set Limit Time (Now)+ WaitSec of "limitTime" Function 		
    Sub CalLimit(ByRef limitTime As Date, ByVal WaitSec As Integer)
        ' limitTime is ByRef, so the caller's field receives Now plus WaitSec seconds.
        Dim NowTime As Date = Now
        limitTime = DateAdd("s", WaitSec, NowTime)
    End Sub
    ' VB.NET Waiting 1/1000second "msec" millisecond is argument (must set "Application.DoEvents()" in order to working ) 		
    Sub WaitMsec(ByVal msec As Integer)
        ' Busy-waits while pumping messages, so the UI stays live and handlers run during the
        ' wait. It leaves when the time is up or EmergencyStop is raised.
        Dim currentTime As DateTime = DateTime.Now
        Do While EmergencyStop = False
            System.Windows.Forms.Application.DoEvents()
            ' A tick is 100 ns, so Ticks / 10000 is milliseconds. A 50 ms wait ends once more than
            ' 500000 ticks have passed.
            If (DateTime.Now - currentTime).Ticks / 10000 > msec Then
                Exit Do
            End If
        Loop
    End Sub
    ' VB.NET Windows Execute proccess (執行されるTimer)
    Private Sub Timer1_Tick(
    ByVal sender As Object, ByVal e As EventArgs
) Handles Timer1.Tick

        ' Ticks run on the UI thread, including from inside WaitMsec's DoEvents, so a raised flag
        ' is acted on even while main is looping. The flag is cleared before the forms are closed,
        ' and any close failure is swallowed.
        If EmergencyStop Then
            Timer1.Stop()
            EmergencyStop = False

            Try
                Form2.Close()
                Form3.Close()
                Me.Close()
            Catch ex As Exception

            End Try

        End If
    End Sub

    ' VB.NETで文字列をパスワードで暗号化
    Public Shared Function EncryptString(
    sourceString As String, password As String) As String
        ' Key and IV come from the password, so the same password always rebuilds them for
        ' DecryptString. The result is the ciphertext in Base64. Any exception, including a failed
        ' key derivation, returns an empty string.
        Try
            ' Rijndaelオブジェクトの作成
            Dim rijndael As New RijndaelManaged()

            '鍵とIVを生成
            Dim key As Byte()
            ' RijndaelManaged's default KeySize is 256 bits and BlockSize 128 bits, so the
            ' derivation below yields a 32-byte key and a 16-byte IV.
            Dim iv As Byte()
            GenerateKeyFromPassword(
            password, rijndael.KeySize, key, rijndael.BlockSize, iv)

            '共有鍵とIVを設定する
            rijndael.Key = key
            ' The default CBC mode with PKCS7 padding applies, so output length rounds up to a
            ' whole 16-byte block. For example, 20 bytes of UTF-8 give 32 bytes of ciphertext.
            rijndael.IV = iv

            '文字列をバイト型配列に変換する
            Dim strBytes As Byte() = System.Text.Encoding.UTF8.GetBytes(sourceString)

            '対称暗号化オブジェクトの作成
            Dim encryptor As ICryptoTransform = rijndael.CreateEncryptor()

            'バイト型配列を暗号化する
            Dim encBytes As Byte() = encryptor.TransformFinalBlock(
                strBytes, 0, strBytes.Length)

            'オブジェクトを破棄する
            encryptor.Dispose()

            ' Base64 keeps the result printable, so it survives being written as text with
            ' Shift_JIS.
            Return Convert.ToBase64String(encBytes)
        Catch ex As Exception
            ' Also reached when GenerateKeyFromPassword failed and left key as Nothing, because
            ' assigning Nothing as the Key throws.
            Return ""
        End Try
    End Function

    ' VB.NETで文字列をパスワードで復号化
    Public Shared Function DecryptString(
    sourceString As String, password As String) As String

        ' Mirrors EncryptString: the same derivation, then Base64 decoding, decryption and UTF-8
        ' decoding.
        Try
            '対称暗号キーの作成
            Dim rijndael As New RijndaelManaged()

            '鍵とIVを生成
            Dim key As Byte()
            Dim iv As Byte()
            GenerateKeyFromPassword(
            password, rijndael.KeySize, key, rijndael.BlockSize, iv)

            '共有鍵とIVを設定する
            rijndael.Key = key
            ' With a different password the padding check usually fails and TransformFinalBlock
            ' throws, which the Catch turns into an empty string.
            rijndael.IV = iv

            'base64で文字列をバイト配列に変換する
            Dim strBytes As Byte() = Convert.FromBase64String(sourceString)

            '対称暗号化オブジェクトの作成
            Dim decryptor As ICryptoTransform = rijndael.CreateDecryptor()

            'バイト型配列を復号化する
            Dim decBytes As Byte() = decryptor.TransformFinalBlock(
                strBytes, 0, strBytes.Length)

            'オブジェクトを破棄する
            decryptor.Dispose()

            Return System.Text.Encoding.UTF8.GetString(decBytes)
        Catch ex As Exception
            ' Malformed Base64, a wrong key or corrupt data all return an empty string rather than
            ' throwing.
            Return ""
        End Try
    End Function

    ' VB.NETで暗号化の鍵とIVを生成する
    Private Shared Sub GenerateKeyFromPassword(
        password As String, keySize As Integer,
        ByRef key As Byte(), blockSize As Integer, ByRef iv As Byte())
        ' Rfc2898DeriveBytes applies PBKDF2 to the password with a fixed salt and a fixed
        ' iteration count, so each call returns the same key and IV for a given password. It
        ' throws if the salt is shorter than 8 bytes.
        Try
            'saltを決定する
            Dim salt As Byte() = System.Text.Encoding.UTF8.GetBytes("saltは必ず8バイト以上")

            '鍵とIVを作成する
            Dim deriveBytes As New  _
                Rfc2898DeriveBytes(password, salt)
            ' The iteration count is part of the derivation. Changing it changes every key, and
            ' existing files then no longer decrypt.
            deriveBytes.IterationCount = 1000

            ' Sizes arrive in bits. 256 \ 8 gives 32 key bytes, then the next call continues the
            ' same byte stream, so 128 \ 8 gives 16 further bytes for the IV.
            key = deriveBytes.GetBytes(keySize \ 8)
            ' On an exception the ByRef arguments keep the values the caller passed in.
            iv = deriveBytes.GetBytes(blockSize \ 8)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Writes the encrypted text as a single line, replacing any existing file. False reports a
    ''' failure while writing.
    ''' </summary>
    Public Function saveConf_Encry(ByVal path As String, ByVal str As String) As Boolean

        ' The StreamWriter is opened before the Try, so an error opening the path reaches the
        ' caller as an exception instead of False.
        Dim writer As New StreamWriter(path, False,
            System.Text.Encoding.GetEncoding("Shift_Jis"))
        ' 暗号化
        Dim buf1 As New StringBuilder
        Try
            buf1.Append(
        Form1.EncryptString(str, Form1.password))
            ' WriteLine on a StringBuilder writes its text followed by a line break.
            writer.WriteLine(buf1)
            writer.Close()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True means only that the file was read. If decryption fails, str becomes an empty string and
    ''' the result is still True.
    ''' </summary>
    Public Function loadConf_Encry(ByVal path As String, ByRef str As String) As Boolean

        If loadConf(path, str) Then
            str = Form1.DecryptString(str, Form1.password)
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Reads the whole file as Shift_JIS into str. Any open or read error returns False and leaves
    ''' str unchanged.
    ''' </summary>
    Public Function loadConf(ByVal Filepath As String, ByRef str As String) As Boolean


        Try
            Dim sr As New StreamReader(Filepath,
    System.Text.Encoding.GetEncoding("Shift_Jis"))
            str = sr.ReadToEnd()
            sr.Close()


        Catch e As Exception
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Writes str plus a line break, replacing any existing file. False reports any open or write
    ''' error.
    ''' </summary>
    Public Function saveConf(ByVal Filepath As String, ByVal str As String) As Boolean
        Try
            Dim sw As New StreamWriter(Filepath, False,
            System.Text.Encoding.GetEncoding("Shift_Jis"))

            sw.WriteLine(str)
            sw.Close()
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function


    ''' <summary>
    ''' Builds one "key,value" line per setting, joined with CRLF. Each key starts with the name of
    ''' its field group, which loadConf_expand uses for routing, and lines are loaded back in this
    ''' order. Booleans are written as True or False by string concatenation and converted back from
    ''' text on load.
    ''' </summary>
    Public Sub saveConf_MakeStr(ByRef str As String)
        Dim buff As String
        str = ""

        ' The path comes first: loading it runs setMainImg, which moves the origin spinners.
        str = str & "infoImgFile0.path" & "," & infoImgFile0.path & vbCrLf
        ' Position is written as two values, so its line splits into three fields.
        str = str & "infoImgFile0.pos" & "," & infoImgFile0.pos.X & "," & infoImgFile0.pos.Y & vbCrLf
        'imgSize
        str = str & "infoImgFile0.imgSize" & "," & infoImgFile0.imgSize.Width & "," & infoImgFile0.imgSize.Height & vbCrLf
        str = str & "infoImgFile0.th" & "," & infoImgFile0.th & vbCrLf
        str = str & "infoImgFile0.delta" & "," & infoImgFile0.delta & vbCrLf
        str = str & "infoImgFile0.front" & "," & infoImgFile0.front & vbCrLf
        '-----
        str = str & "infoImgFile1.pos" & "," & infoImgFile1.pos.X & "," & infoImgFile1.pos.Y & vbCrLf
        ' For the sub-image, pos is written before path, so on load setSubImg runs after the
        ' position has been applied.
        str = str & "infoImgFile1.path" & "," & infoImgFile1.path & vbCrLf
        'imgSize
        str = str & "infoImgFile1.imgSize" & "," & infoImgFile1.imgSize.Width & "," & infoImgFile1.imgSize.Height & vbCrLf
        str = str & "infoImgFile1.th" & "," & infoImgFile1.th & vbCrLf
        str = str & "infoImgFile1.delta" & "," & infoImgFile1.delta & vbCrLf
        str = str & "infoImgFile1.front" & "," & infoImgFile1.front & vbCrLf
        '-----
        str = str & "infoString.str" & "," & infoString.str & vbCrLf
        str = str & "infoString.fontSize" & "," & infoString.fontSize & vbCrLf
        ' fontCol is written with Color.ToString. No expand handler reads it back; the colour is
        ' restored through fontCol_No.
        str = str & "infoString.fontCol" & "," & infoString.fontCol.ToString & vbCrLf
        str = str & "infoString.fontCol_No" & "," & infoString.fontCol_No.ToString & vbCrLf
        str = str & "infoString.fontNo" & "," & infoString.fontNo & vbCrLf
        str = str & "infoString.fontStyle" & "," & infoString.fontStyle & vbCrLf
        str = str & "infoString.posTelop" & "," & infoString.posTelop.X & "," & infoString.posTelop.Y & vbCrLf
        '-----
        str = str & "exeMode.modeLoop" & "," & exeMode.modeLoop & vbCrLf
        ' The loop count is taken from Form2's spinner rather than exeMode.loopNum, because main
        ' counts that field down during a run.
        str = str & "exeMode.loopNum" & "," & Form2.nudLoopNum.Value & vbCrLf
        str = str & "exeMode.modeTime" & "," & exeMode.modeTime & vbCrLf
        str = str & "exeMode.TimeSec" & "," & exeMode.TimeSec & vbCrLf
        str = str & "exeMode.modeNonStop" & "," & exeMode.modeNonStop & vbCrLf
        str = str & "exeMode.nudShiftStep" & "," & exeMode.nudShiftStep & vbCrLf
        str = str & "exeMode.move.Non" & "," & exeMode.move.Non & vbCrLf
        str = str & "exeMode.move.U2D" & "," & exeMode.move.U2D & vbCrLf
        str = str & "exeMode.move.D2U" & "," & exeMode.move.D2U & vbCrLf
        str = str & "exeMode.move.R2L" & "," & exeMode.move.R2L & vbCrLf
        str = str & "exeMode.move.L2R" & "," & exeMode.move.L2R & vbCrLf
        str = str & "exeMode.move.Random" & "," & exeMode.move.Random & vbCrLf
        ' -----
        str = str & "exeModeS1.modeLoop" & "," & exeModeS1.modeLoop & vbCrLf
        ' Written like the exeMode block, but expandExeModeS1 applies only the move flags on load.
        str = str & "exeModeS1.loopNum" & "," & exeModeS1.loopNum & vbCrLf
        str = str & "exeModeS1.modeTime" & "," & exeModeS1.modeTime & vbCrLf
        str = str & "exeModeS1.TimeSec" & "," & exeModeS1.TimeSec & vbCrLf
        str = str & "exeModeS1.modeNonStop" & "," & exeModeS1.modeNonStop & vbCrLf
        str = str & "exeModeS1.nudShiftStep" & "," & exeModeS1.nudShiftStep & vbCrLf
        str = str & "exeModeS1.move.Non" & "," & exeModeS1.move.Non & vbCrLf
        str = str & "exeModeS1.move.U2D" & "," & exeModeS1.move.U2D & vbCrLf
        str = str & "exeModeS1.move.D2U" & "," & exeModeS1.move.D2U & vbCrLf
        str = str & "exeModeS1.move.R2L" & "," & exeModeS1.move.R2L & vbCrLf
        str = str & "exeModeS1.move.L2R" & "," & exeModeS1.move.L2R & vbCrLf
        str = str & "exeModeS1.move.Random" & "," & exeModeS1.move.Random & vbCrLf

    End Sub


    ''' <summary>
    ''' Splits the text into CRLF lines and each line into comma fields, then routes on the part of
    ''' the key before the first dot. Blank lines and unknown prefixes match no case and are
    ''' skipped. Handlers run in file order, and each one updates both the field and the matching
    ''' Form2 control.
    ''' </summary>
    Public Sub loadConf_expand(ByRef str As String)
        Dim sBuff() As String
        Dim sBuff2() As String

        Dim i As Int16
        sBuff = Split(str, vbCrLf)

        For i = 0 To sBuff.Length - 1
            ' A value containing commas is split into several fields. Of all handlers, only the
            ' caption text joins them back.
            sBuff2 = Split(sBuff(i), ",")

            Select Case Split(sBuff2(0), ".")(0)
                Case "infoImgFile0"
                    expandInfoImgFile0(sBuff2)

                Case "infoImgFile1"
                    expandInfoImgFile1(sBuff2)

                Case "infoString"
                    expandString(sBuff2)

                Case "exeMode"
                    expandExeMode(sBuff2)

                Case "exeModeS1"
                    expandExeModeS1(sBuff2)

            End Select

        Next
    End Sub

    ''' <summary>
    ''' Values are converted from text by Visual Basic's implicit conversion: "True" to Boolean and
    ''' digits to Int16 or Long. Text that does not convert throws InvalidCastException, which is
    ''' not caught here. Each radio button or spinner is set to match the field.
    ''' </summary>
    Public Sub expandExeMode(ByRef buf() As String)
        Dim sBuff() As String = Split(buf(0), ".")

        Select Case sBuff(1)
            Case "modeLoop"
                exeMode.modeLoop = buf(1)
                Form2.rbtnLoopNum.Checked = exeMode.modeLoop
            Case "loopNum"
                ' The NumericUpDown assignment throws ArgumentOutOfRangeException when the value
                ' lies outside the spinner's range.
                exeMode.loopNum = buf(1)
                Form2.nudLoopNum.Value = exeMode.loopNum
            Case "modeTime"
                exeMode.modeTime = buf(1)
                Form2.rbtnLoopTime.Checked = exeMode.modeTime
            Case "TimeSec"
                exeMode.TimeSec = buf(1)
                Form2.nudTimeSec.Value = exeMode.TimeSec
            Case "modeNonStop"
                exeMode.modeNonStop = buf(1)
                Form2.rbtnNonStop.Checked = exeMode.modeNonStop

            Case "move"
                Select Case sBuff(2)
                    Case "Non"
                        exeMode.move.Non = buf(1)
                        Form2.rbtnMoveStop.Checked = exeMode.move.Non
                    Case "U2D"
                        exeMode.move.U2D = buf(1)
                        Form2.rbtnMoveU2D.Checked = exeMode.move.U2D
                    Case "D2U"
                        exeMode.move.D2U = buf(1)
                        Form2.rbtnMoveD2U.Checked = exeMode.move.D2U
                    Case "R2L"
                        exeMode.move.R2L = buf(1)
                        Form2.rbtnMoveR2L.Checked = exeMode.move.R2L
                    Case "L2R"
                        exeMode.move.L2R = buf(1)
                        Form2.rbtnMoveL2R.Checked = exeMode.move.L2R
                    Case "Random"
                        exeMode.move.Random = buf(1)
                        Form2.rbtnMoveRandom.Checked = exeMode.move.Random
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' Only move.* keys change any state. Other exeModeS1 lines match no case and are ignored.
    ''' </summary>
    Public Sub expandExeModeS1(ByRef buf() As String)
        Dim sBuff() As String = Split(buf(0), ".")

        Select Case sBuff(1)

            Case "move"

                Select Case sBuff(2)
                    Case "Non"
                        exeModeS1.move.Non = buf(1)
                        Form2.rbtnMoveStop_SubImg.Checked = exeModeS1.move.Non
                    Case "U2D"
                        exeModeS1.move.U2D = buf(1)
                        Form2.rbtnMoveU2D_SubImg.Checked = exeModeS1.move.U2D
                    Case "D2U"
                        exeModeS1.move.D2U = buf(1)
                        Form2.rbtnMoveD2U_SubImg.Checked = exeModeS1.move.D2U
                    Case "R2L"
                        exeModeS1.move.R2L = buf(1)
                        Form2.rbtnMoveR2L_SubImg.Checked = exeModeS1.move.R2L
                    Case "L2R"
                        exeModeS1.move.L2R = buf(1)
                        Form2.rbtnMoveL2R_SubImg.Checked = exeModeS1.move.L2R
                    Case "Random"
                        exeModeS1.move.Random = buf(1)
                        Form2.rbtnMoveRandom_SubImg.Checked = exeModeS1.move.Random
                End Select

        End Select
    End Sub

    ''' <summary>
    ''' The part after the dot in the key chooses the field, and each value also updates its Form2
    ''' control.
    ''' </summary>
    Public Sub expandString(ByRef buf() As String)
        Dim sBuff() As String = Split(buf(0), ".")

        Select Case sBuff(1)
            Case "str"
                ' The caption may hold commas, so every field after the key is joined back.
                infoString.str = String.Join(",", buf, 1, buf.Length - 1)
                ' The text box on Form2 receives the joined caption text.
                Form2.tbxString1.Text = infoString.str
            Case "fontSize"
                infoString.fontSize = buf(1)
                Form2.nudFontSize.Value = infoString.fontSize
            Case "fontCol_No"
                infoString.fontCol_No = buf(1)
                ' fontCol_No indexes the colour list filled from setCol, so it must be between 0
                ' and 140.
                Form2.lbxFontColor.SetSelected(infoString.fontCol_No, True)
            Case "fontNo"
                infoString.fontNo = buf(1)
                ' fontNo must lie within the installed font list built on load. Another machine's
                ' font list can shift this index to a different family.
                Form2.lbxFont.SetSelected(infoString.fontNo, True)
            Case "fontStyle"
                infoString.fontStyle = buf(1)
                Form2.lbxStyle.SetSelected(infoString.fontStyle, True)
            Case "posTelop"
                infoString.posTelop.X = buf(1)
                infoString.posTelop.Y = buf(2)
                Form2.nudPosTelopX.Value = infoString.posTelop.X
                ' The Y spinner is set from the raw field text, which converts in the same way as
                ' the value stored in posTelop.Y.
                Form2.nudPosTelopY.Value = buf(2)
        End Select
    End Sub

    ''' <summary>
    ''' buf is ByVal here, but only its elements are read. The second part of the key chooses the
    ''' field.
    ''' </summary>
    Public Sub expandInfoImgFile0(ByVal buf() As String)
        Dim sBuff() As String = Split(buf(0), ".")

        Select Case sBuff(1)
            Case "pos"
                infoImgFile0.pos.X = buf(1)
                infoImgFile0.pos.Y = buf(2)
                ' These spinners' maxima are the display size set in Form1_Load, so a saved origin
                ' beyond it throws ArgumentOutOfRangeException.
                Form2.nudPosOrgX1.Value = infoImgFile0.pos.X
                Form2.nudPosOrgY1.Value = buf(2)

            Case "path"
                infoImgFile0.path = buf(1)
                ' Because the path line comes first in the file, setMainImg runs before pos,
                ' imgSize, th and delta are applied. Those saved values then overwrite whatever it
                ' set.
                Form2.setMainImg()
                Form2.ToolStripLabel3.Enabled = True
            Case "imgSize"
                ' Only the field is set. No control shows the size.
                infoImgFile0.imgSize.Width = buf(1)
                infoImgFile0.imgSize.Height = buf(2)
            Case "th"
                infoImgFile0.th = buf(1)
                Form2.nudHosei0_th.Value = infoImgFile0.th
            Case "delta"
                infoImgFile0.delta = buf(1)
                Form2.nudHosei0_Delta.Value = infoImgFile0.delta
            ' The front entry for the main image matches this case and changes nothing.
            Case "front"

        End Select

    End Sub

    ''' <summary>
    ''' Same routing as for the main image. Here the front entry sets the flag and both Front and
    ''' Back radio buttons.
    ''' </summary>
    Public Sub expandInfoImgFile1(ByVal buf() As String)

        Dim sBuff() As String = Split(buf(0), ".")

        Select Case sBuff(1)
            Case "pos"
                infoImgFile1.pos.X = buf(1)
                infoImgFile1.pos.Y = buf(2)
                Form2.nudPosImgX1.Value = infoImgFile1.pos.X
                Form2.nudPosImgY1.Value = infoImgFile1.pos.Y
            Case "path"
                infoImgFile1.path = buf(1)
                Form2.setSubImg()
            Case "imgSize"
                infoImgFile1.imgSize.Width = buf(1)
                infoImgFile1.imgSize.Height = buf(2)
            Case "th"
                infoImgFile1.th = buf(1)
                Form2.nudHosei1_Th.Value = infoImgFile1.th
            Case "delta"
                infoImgFile1.delta = buf(1)
                Form2.nudHosei1_Delta.Value = infoImgFile1.delta
            Case "front"
                ' CBool accepts "True" or "False" as written by saveConf_MakeStr and throws
                ' InvalidCastException on other text.
                infoImgFile1.front = CBool(buf(1))
                Form2.rbtnSubImg_Front.Checked = infoImgFile1.front
                Form2.rbtnSubImg_Back.Checked = Not infoImgFile1.front
        End Select

    End Sub
    ''' <summary>
    ''' Caption settings: text, size, colour and colour index into infoColor, font index into
    ''' listFont, style index 0 to 3, and top-left position on this form.
    ''' </summary>
    Public Structure Istr
        Public str As String
        Public fontSize As Int16
        Public fontCol As Color
        Public fontCol_No As Int16
        Public fontNo As Int16
        Public fontStyle As Int16
        Public posTelop As Point
    End Structure

    ''' <summary>
    ''' Run mode for one moving item. modeLoop, modeTime and modeNonStop select how main's loop
    ''' ends, loopNum and TimeSec are its limits, nudShiftStep is the pixels moved per pass, and
    ''' move holds the direction.
    ''' </summary>
    Public Structure em
        Public modeLoop As Boolean
        Public loopNum As Int16
        Public modeTime As Boolean
        Public TimeSec As Long
        Public modeNonStop As Boolean
        Public nudShiftStep As Long
        Public move As mm
    End Structure

    ''' <summary>
    ''' One named colour from setCol, with byte RGB components.
    ''' </summary>
    Public Structure ic
        Public name As String
        Public R As Byte
        Public G As Byte
        Public B As Byte
    End Structure

    ''' <summary>
    ''' Screen bounds from getDisplayInfo. width and height are Int16.
    ''' </summary>
    Public Structure id
        Public posStart As Point
        Public height As Int16
        Public width As Int16
        Public enable As Boolean
    End Structure

    ''' <summary>
    ''' Settings for one image: position, file path, pixel size, th and delta values shown in
    ''' Form2's spinners, and the front flag that setFrontBack reads for the sub-image.
    ''' </summary>
    Public Structure iif
        Public pos As Point
        Public path As String
        Public imgSize As Size
        Public th As Int16
        Public delta As Int16
        Public front As Boolean
    End Structure

    ''' <summary>
    ''' Name, version and contact text assigned in Form1_Load.
    ''' </summary>
    Public Structure il
        Public softWareName As String
        Public Ver As String
        Public copyLight As String
    End Structure

    ''' <summary>
    ''' Time-limit state used in main. sec holds the seconds remaining from DateDiff, and Limit the
    ''' end time from CalLimit.
    ''' </summary>
    Public Structure ltc
        Public sec As Int16
        Public WaitSec As Integer
        Public Limit As Date
    End Structure

    ''' <summary>
    ''' Direction flags. main checks them in the order R2L, L2R, U2D, D2U, Random, and the first
    ''' True one acts. Non has no branch and leaves the item still.
    ''' </summary>
    Public Structure mm
        Public Non As Boolean
        Public U2D As Boolean
        Public D2U As Boolean
        Public R2L As Boolean
        Public L2R As Boolean
        Public Random As Boolean
    End Structure
End Class
