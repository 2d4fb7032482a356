' Holds the program's shared state as public module fields: engine objects, meshes, actors,
' lights, sounds, viewports and fixed-size arrays. Any code in the project can read or change them
' without qualifying them with the module name. Fields declared As New are built when the module
' is first used. Every other reference, including each array element, starts as Nothing and must
' be assigned before use. Option Strict Off allows late binding and implicit narrowing conversions
' wherever these fields are assigned.
Option Strict Off
Option Explicit On
Imports QualaLin
Imports TV3DMedia
Imports DxVBLibA

Partial Module modGlobals
    Public JenisWarna As Integer
    Public PosisiAwal As D3DVECTOR
    Public Sasaran As D3DVECTOR
    Public Arah As D3DVECTOR
    Public PosisiAkhir As D3DVECTOR
    Public I As Integer
    Public I2 As Integer
    Public TV As New TVEngine
    Public Math As New TVMathLibrary
    ''' <summary>
    ''' A bound of 10 gives indices 0 to 10, eleven slots. The Beca family (KoordinatBecaKe,
    ''' JalurBeca, SudutYBeca, SpeedBeca, LanggarBeca, BecaAnimasi, PosisiEnemy) and the first
    ''' dimension of EnemyLight share this range, so an index valid in one is valid in all.
    ''' </summary>
    Public Beca(10) As TVActor2
    ''' <summary>
    ''' Indices 0 to 2, the same range as SudutY, Speed, HeroLanggar, HeroAnimasi, HeroMaxSpeed,
    ''' SpeedBumpTime, PosisiHero, Light1 and Light2.
    ''' </summary>
    Public Hero(2) As TVActor2
    Public City1 As New TVMesh
    Public City2 As New TVMesh
    Public City3 As New TVMesh
    Public Warning As New TVMesh
    Public Finish As New TVMesh
    Public StartLine As New TVMesh
    Public Teks As New TVScreen2DText
    Public Teks1 As New TVScreen2DText
    Public Pohon As New TVMesh
    Public Pohon2 As New TVMesh
    Public Pohon3 As New TVMesh
    Public Pohon4 As New TVMesh
    Public Pohon5 As New TVMesh
    ''' <summary>
    ''' The Bajaj arrays and the Kereta arrays (KoordinatKeretaKe, JalurKereta, WaktuKereta,
    ''' LanggarKereta) all run from 0 to 50.
    ''' </summary>
    Public KoordinatBajajKe(50) As Integer
    Public KoordinatKeretaKe(50) As Integer
    Public KoordinatBecaKe(10) As Integer
    Public JalurBeca(10) As Integer
    Public JalurKereta(50) As Integer
    Public SudutY(2) As Single 'Sudut HERO
    Public SudutYBeca(10) As Single 'Sudut BECA
    Public JenisMobil As Integer
    Public Start As Boolean
    ''' <summary>
    ''' Waktu, Car and Langgar each have 151 slots, indices 0 to 150.
    ''' </summary>
    Public Waktu(150) As Integer
    Public Screen As New TVScreen2DImmediate
    Public Screen1 As New TVScreen2DImmediate
    Public Screen2 As New TVScreen2DImmediate
    Public Viewport1 As New TVViewport
    Public Viewport2 As New TVViewport
    Public Viewport3 As New TVViewport
    Public HumanWalking01 As New TVMesh
    Public HumanWalking02 As New TVMesh
    Public HumanWalking03 As New TVMesh
    Public HumanWalking04 As New TVMesh
    Public HumanWalking05 As New TVMesh
    Public Bajaj(50) As TVMesh
    Public Kereta(50) As TVMesh
    Public Car(150) As TVMesh
    Public Light1(2) As TVLightEngine
    Public Light2(2) As TVLightEngine
    Public Berat As Single
    Public Dayung As Single
    Public LightPosition As D3DVECTOR
    Public WaktuBajaj(50) As Integer
    Public WaktuKereta(50) As Integer
    Public Langgar(150) As Boolean
    Public LanggarBeca(10) As Boolean
    Public LanggarBajaj(50) As Boolean
    Public LanggarKereta(50) As Boolean
    Public HeroLanggar(2) As Boolean
    Public BecaAnimasi(10) As String
    Public HeroAnimasi(2) As String
    Public Speed(2) As Single
    Public SpeedBeca(10) As Single
    Public LightPosition1(2) As D3DVECTOR
    Public LightPosition2(2) As D3DVECTOR
    Public Lampu1(2) As Integer
    Public Lampu2(2) As Integer
    ''' <summary>
    ''' Declared 11 by 3; EnemyLightPosition and EnemyLampu have the same shape.
    ''' </summary>
    Public EnemyLight(10, 2) As TVLightEngine
    Public EnemyLightPosition(10, 2) As D3DVECTOR
    Public EnemyLampu(10, 2) As Integer
    Public Level As Integer
    Public Factory As New TVTextureFactory
    Public Scene As New TVScene
    Public Player As Integer
    Public MainStatus As String
    Public Status As String
    Public HeroMaxSpeed(2) As Integer
    Public SpeedBumpTime(2) As Integer
    Public FinishingTime As Integer 'Waktu finishing
    Public TotalPosisiFinish As Integer 'Posisi finishing
    Public RunningTime As Integer 'waktu running
    Public SNEMATime As Integer
    Public AGAMTime As Integer
    Public DIVINETime As Integer
    Public CTSTime As Integer
    ''' <summary>
    ''' Twelve slots, 0 to 11, one more than the Beca-sized arrays.
    ''' </summary>
    Public PosisiFinish(11) As Integer
    Public Input As New TVInputEngine
    ''' <summary>
    ''' Second dimension runs 0 to 8, nine slots, while eight Penumpang arrays are declared.
    ''' </summary>
    Public TexturePenumpang(2, 8) As Integer
    Public AdaPenumpang(2, 8) As Boolean
    Public Penumpang01(2) As TVMesh
    Public Penumpang02(2) As TVMesh
    Public Penumpang03(2) As TVMesh
    Public Penumpang04(2) As TVMesh
    Public Penumpang05(2) As TVMesh
    Public Penumpang06(2) As TVMesh
    Public Penumpang07(2) As TVMesh
    Public Penumpang08(2) As TVMesh
    Public Cam As New TVCamera
    Public Atmos As New TVAtmosphere
    Public BustedHero1 As Boolean
    Public BustedHero2 As Boolean
    Public Glob As New TVGlobals
    Public Light As New TVLightEngine
    Public SoundEngine As New TVSoundEngine
    Public SFXBajaj(2) As TVSoundWave3D
    Public SFXBajaj2(2) As TVSoundWave3D
    Public SFXKereta(2) As TVSoundWave3D
    Public SFXKereta2(2) As TVSoundWave3D
    Public SFXMobil(2) As TVSoundWave3D
    Public SFXMobil2(2) As TVSoundWave3D
    Public SFXKlakson(2) As TVSoundWave3D
    Public SFXSirine(2) As TVSoundWave3D
    Public Effect As New TVGraphicEffect
    Public IntroSound As New TVSoundWave3D
    Public ClickSound As New TVSoundWave3D
    Public PlaySound As New TVSoundWave3D
    ''' <summary>
    ''' Listeners and the MusikLevel waves are declared without New, so they remain Nothing until
    ''' assigned.
    ''' </summary>
    Public Listener As TVListener
    Public Listener2 As TVListener
    Public MusikLevel1 As TVSoundWaveStereo
    Public MusikLevel2 As TVSoundWaveStereo
    Public MusikLevel3 As TVSoundWaveStereo
    Public MusikLevel4 As TVSoundWaveStereo
    Public MusikLevel5 As TVSoundWaveStereo
    Public MusikLevel6 As TVSoundWaveStereo
    Public PlayingClickSound(15) As Boolean
    Public SHuman01 As New TVMesh
    Public SHuman02 As New TVMesh
    Public SHuman03 As New TVMesh
    Public SHuman04 As New TVMesh
    Public SHuman05 As New TVMesh
    Public Kapal01 As New TVMesh
    Public Kapal02 As New TVMesh
    Public Kapal03 As New TVMesh
    Public Kapal04 As New TVMesh
    Public Kapal05 As New TVMesh
    ''' <summary>
    ''' Twenty-one flags, indices 0 to 20.
    ''' </summary>
    Public b(20) As Boolean
    Public mousex As Integer
    Public mousey As Integer
    Public IsOnButton As Boolean
    ''' <summary>
    ''' Short, while mousex and mousey are Integer; assigning an Integer outside -32768 to 32767
    ''' here throws OverflowException.
    ''' </summary>
    Public LastMouseX As Short
    Public LastMouseY As Short
    Public b1 As Short
    Public PosisiHero(2) As D3DVECTOR
    Public PosisiEnemy(10) As D3DVECTOR
    Public Password As String
    Public LevelLoading As Boolean
    Public PosisiHumanWalking01 As D3DVECTOR
    Public PosisiHumanWalking02 As D3DVECTOR
    Public PosisiHumanWalking03 As D3DVECTOR
    Public PosisiHumanWalking04 As D3DVECTOR
    Public PosisiHumanWalking05 As D3DVECTOR
    Public RatioW As Integer
    Public RatioH As Integer
    Public AnimMenu As Integer
    Public FVerMenu As Integer
End Module
