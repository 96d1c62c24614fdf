' Reads Exif and TIFF metadata from a System.Drawing image on demand and exposes each tag as a
' typed, read-only property. The constructor only stores the image. On first access, each getter
' fetches its tag through one of two shared helpers and keeps the result in its backing field:
' GetLongValue for numeric tags, GetStringValue for text or raw-byte tags. Numeric fields are
' filled after one read, because GetLongValue yields 0 rather than Nothing. String fields and
' DateTime stay Nothing for an absent tag, so they repeat the lookup on every access. ToLongString
' reads every property in a fixed order and joins the values into one text with a line per value.
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging

Public Class Exif

    ''' <summary>
    ''' The single image every getter reads from. It is held by reference and read lazily, so it
    ''' must stay undisposed until each wanted property has been read once; after that the cached
    ''' field answers without touching it. If it is Nothing, the helpers' calls fail inside their
    ''' Try blocks, so numeric properties come back 0 and text properties Nothing.
    ''' </summary>
    Protected _image As Image

#Region "IFD0(プライマリイメージデータの説明)"

#Region "TIFF Rev.6.0 Attribute Information"
    ''' <summary>
    ''' Each nullable field doubles as a cache flag: Nothing means the tag has not been read yet,
    ''' and any value, 0 included, is returned without another lookup. The tag number in the comment
    ''' under each field is the id its getter passes to the helpers.
    ''' </summary>
    Protected _imageWidth As Int32?
    'タグ番号=256　イメージの幅（ピクセル）　ImageWidth

    Protected _imageLength As Int32?
    'タグ番号=257　イメージの高さ（ピクセル）　ImageLength

    Protected _compression As Int16?
    'タグ番号=259　圧縮　Compression

    Protected _photometricInterpretation As Int16?
    'タグ番号=262　PhotometricInterpretation

    Protected _orientation As Int16?
    'タグ番号=274　イメージの上下・左右　Orientation

    Protected _samplesPerPixel As Int16?
    'タグ番号=277　コンポーネント数　SamplesPerPixel

    Protected _planarConfiguration As Int16?
    'タグ番号=284　イメージデータの配置　PlanarConfiguration

    Protected _yCbCrPositioning As Int16?
    'タグ番号=531　yCbCrの画素Center化の指示　YCbCrPositioning

    Protected _xResolution As Int64?
    'タグ番号=282　イメージの横方向の解像度　XResolution

    Protected _yResolution As Int64?
    'タグ番号=283　イメージの縦方向の解像度　YResolution

    Protected _resolutionUnit As Int16?
    'タグ番号=296　XとYの解像度の単位　ResolutionUnit

    'Strip subfile Characteristics
    Protected _stripOffsets As Int32?
    'タグ番号=273　圧縮したstrip毎のアドレス　StripOffsets

    Protected _rowsPerStrip As Int32?
    'タグ番号=278　画像データを作る単位数　RowsPerStrip

    'タグ番号=279　StripByteCounts
    Protected _stripByteCounts As Int32?

    'JPEG Compression
    Protected _jPEGInterchangeFormat As Int32?
    'タグ番号=513　JPEG SOIマーカへのオフセット　JPEGInterchangeFormat
    Protected _jPEGInterchangeFormatLength As Int32?
    'タグ番号=514　JPEGデータの長さ　JPEGInterchangeFormatLength

#End Region
    'Date / Time
    Protected _dateTime As DateTime?
    'タグ番号=306　ファイル更新日時　DateTime

    'Image Title
    Protected _imageDescription As String
    'タグ番号=270　イメージのタイトル　ImageDescription

    'Manufacture of Recording Equipment
    Protected _make As String
    'タグ番号=271　入力機器メーカ名　Make

    'Model of Recording Equipment Name
    Protected _model As String
    'タグ番号=272　入力機器モデル名　Model

    'Software used
    Protected _software As String
    'タグ番号=305　画像処理ソフト名とVer.　Software

    'Creators Name
    Protected _artist As String
    'タグ番号=315　作成者　Artist

    'Copyright Holders
    Protected _copyright As String
    'タグ番号=33432　権利者　Copyright

    'EXIF version
    Protected _exifVersion As String
    'Exif Tag　Exifバージョン　ExifVersion

    'Supported Flashpix Version
    Protected _flashPixVersion As String
    'Exif Tag　対応FlashPixバージョン　FlashPixVersion

    'Color Space Information
    Protected _colorSpace As Int16?
    'Exif Tag　色空間情報　ColorSpace

    'Meaning of Each Component
    Protected _componentsConfiguration As String
    'Exif Tag　ComponentsConfiguration

    'Image Compression Mode
    Protected _compressedBitsPerPixel As Int64?
    'Exif Tag　画質の圧縮モードを規定　CompressedBitsPerPixel

    'Valid image width
    Protected _pixelXDimension As Int32?
    'Exif Tag　画像の幅　PixelXDimension

    'Valid image height
    Protected _pixelYDimension As Int32?
    'Exif Tag　画像の高さ　PixelYDimension

    'Manufactures notes
    Protected _makerNote As String
    'Exif Tag　機器メーカが記録する一種のメモ　MakerNote

    'User comments
    Protected _userComment As String
    'Exif Tag　ユーザのコメント　UserComment

    'Related audio files
    Protected _relatedSoundFile As String
    'Exif Tag　親音声ファイル名　RelatedSoundFile

    'Date/Time Original
    Protected _dateTimeOriginal As String
    'Exif Tag　撮影時の時刻 DateTimeOriginal

    'Date/Time Digitized
    Protected _dateTimeDigitized As String
    'Exif Tag　デジタルデータ作成時刻　DateTimeDigitized

    'Fruction of seconds for <DateTime>
    Protected _subSecTime As String
    'Exif Tag　DateTimeで秒の端数を別記録　SubSecTime

    'Fractions of seconds for <DateTimeOriginal>
    Protected _subSecTimeOriginal As String
    'Exif Tag　DateTimeOriginalで秒の端数を別記録　SubSecTimeOriginal

    'Fruction of seconds for <DateTimeDigitized>
    Protected _subSecTimeDigitized As String
    'Exif Tag　DateTimeDigitalで秒の端数を別記録　SubSecTimeDigitized

    'Exposure Time
    Protected _exposureTime As Int64?
    'EXIF Tag　露出時間　ExposureTime

    'Taculling Number
    Protected _fNumber As Int64?
    'EXIF Tag　絞り値　FNumber

    'Exposure Program
    Protected _exposureProgram As Int16?
    'EXIF Tag　撮影時の露出プログラム　ExposureProgram

    'Spectral Sensitivity
    Protected _spectralSensitivity As String
    'EXIF Tag　使用フィルム分光感度等　SpectralSensitivity

    'ISO Speed Ratings
    Protected _iSOSpeedRatings As Int16?
    'EXIF Tag　ISO感度　ISOSpeedRatings

    'Optoelectoric Conversion Factor
    Protected _oECF As String
    'EXIF Tag　光電変換係数　OECF

    'Shutter Speed
    Protected _shutterSpeedValue As Int64?
    'EXIF Tag　シャッタースピード　ShutterSpeedValue

    'Aperture
    Protected _apertureValue As Int64?
    'EXIF Tag　レンズの F 値　ApertureValue

    'Brightness
    Protected _brightnessValue As Int64?
    'EXIF Tag　輝度値　BrightnessValue

    'Exposure Bias
    Protected _exposureBiasValue As Int64?
    'EXIF Tag　露光補正値　ExposureBiasValue

    'Maximum lens aparture
    Protected _maxApertureValue As Int64?
    'EXIF Tag　最大絞り値（開放 F 値）　MaxApertureValue

    'Subject Distance
    Protected _subjectDistance As Int64?
    'EXIF Tag　被写体距離　SubjectDistance

    'Metering Mode
    Protected _meteringMode As Int16?
    'EXIF Tag　測光方式　MeteringMode

    'Light Source
    Protected _lightSource As Int16?
    'EXIF Tag　光源　LightSource

    'Flash
    Protected _flash As Int16?
    'EXIF Tag　ストロボのオン / オフ　Flash

    'Lens focal Length
    Protected _focalLength As Int64?
    'EXIF Tag　焦点距離　Focal Length

    'Flash Energy
    Protected _flashEnergy As Int64?
    'EXIF Tag　フラッシュエネルギー　FlashEnergy

    'Spatial Frequency Response
    Protected _spatialFrequencyResponse As String
    'EXIF Tag　空間周波数応答　SpatialFrequencyResponse

    'Focal Plane X resolution
    Protected _focalPlaneXResolution As Int64?
    'EXIF Tag　XでのCCD面の解像度　FocalPlaneXResolution

    'Focal Plane Y resolution
    Protected _focalPlaneYResolution As Int64?
    'EXIF Tag　YのCCD面の解像度　FocalPlaneYResolution

    'Focal plane Intet Unit
    Protected _focalPlaneResolutionUnit As Int16?
    'EXIF Tag　解像度の単位　FocalPlaneResolutionUnit

    'Exposure Index
    Protected _exposureIndex As Int64?
    'EXIF Tag　露光指標　ExposureIndex

    'Sensing Method
    Protected _sensingMethod As Int16?
    'EXIF Tag　センサーの種類　SensingMethod

    'File Source
    Protected _fileSource As String
    'EXIF Tag　ファイルソース　FileSource

    'Scene Type
    Protected _sceneType As String
    'EXIF Tag　シーンタイプ　SceneType

    'CFA Pattern
    Protected _cFAPattern As String
    'EXIF Tag　CFAパターン　CFAPattern

#End Region

#Region "Property Section"
#Region "IFD0(プライマリイメージデータの説明)"

#Region "TIFF Rev.6.0 Attribute Information"
    Public ReadOnly Property ImageWidth() As Int32?
        Get
            If (Me._imageWidth Is Nothing) Then
                ' The Long from GetLongValue is narrowed with a checked conversion outside any
                ' Try. A 4-byte tag above Int32.MaxValue, such as 3000000000, throws
                ' OverflowException to the caller. An 8-byte item overflows too, since a nonzero
                ' denominator in its high half puts the value above 2^32. This holds for every
                ' Int32 getter. An absent tag gives 0, so the width reads 0, not Nothing.
                Me._imageWidth = CType(GetLongValue(Me._image, 256), Int32)
            End If
            Return Me._imageWidth
        End Get
    End Property

    Public ReadOnly Property ImageLength() As Int32?
        Get
            If (Me._imageLength Is Nothing) Then
                Me._imageLength = CType(GetLongValue(Me._image, 257), Int32)
            End If
            Return Me._imageLength
        End Get
    End Property

    Public ReadOnly Property Compression() As Int16?
        Get
            If (Me._compression Is Nothing) Then
                ' The same checked conversion applies to every Int16 getter but ColorSpace. A
                ' 2-byte tag holding 40000 exceeds Int16.MaxValue (32767) and throws
                ' OverflowException here instead of returning a value.
                Me._compression = CType(GetLongValue(Me._image, 259), Int16)
            End If
            Return Me._compression
        End Get
    End Property

    Public ReadOnly Property PhotometricInterpretation() As Int16?
        Get
            If (Me._photometricInterpretation Is Nothing) Then
                Me._photometricInterpretation = CType(GetLongValue(Me._image, 262), Int16)
            End If
            Return Me._photometricInterpretation
        End Get
    End Property

    Public ReadOnly Property Orientation() As Int16?
        Get
            If (Me._orientation Is Nothing) Then
                ' A result of 0 means the tag was absent or unreadable, since the orientation
                ' values defined by the Exif standard start at 1.
                Me._orientation = CType(GetLongValue(Me._image, 274), Int16)
            End If
            Return Me._orientation
        End Get
    End Property

    Public ReadOnly Property SamplesPerPixel() As Int16?
        Get
            If (Me._samplesPerPixel Is Nothing) Then
                Me._samplesPerPixel = CType(GetLongValue(Me._image, 277), Int16)
            End If
            Return Me._samplesPerPixel
        End Get
    End Property

    Public ReadOnly Property PlanarConfiguration() As Int16?
        Get
            If (Me._planarConfiguration Is Nothing) Then
                Me._planarConfiguration = CType(GetLongValue(Me._image, 284), Int16)
            End If
            Return Me._planarConfiguration
        End Get
    End Property

    Public ReadOnly Property YCbCrPositioning() As Int16?
        Get
            If (Me._yCbCrPositioning Is Nothing) Then
                Me._yCbCrPositioning = CType(GetLongValue(Me._image, 531), Int16)
            End If
            Return Me._yCbCrPositioning
        End Get
    End Property

    Public ReadOnly Property XResolution() As Int64?
        Get
            If (Me._xResolution Is Nothing) Then
                ' A rational comes through the 8-byte branch of GetLongValue as one packed number:
                ' 72/1 gives 1 × 2^32 + 72 = 4294967368. Callers must take the low 32 bits as
                ' numerator and the high 32 bits as denominator before dividing. The same applies
                ' to YResolution and the other Int64 rational getters.
                Me._xResolution = GetLongValue(Me._image, 282)
            End If
            Return Me._xResolution
        End Get
    End Property

    Public ReadOnly Property YResolution() As Int64?
        Get
            If (Me._yResolution Is Nothing) Then
                Me._yResolution = GetLongValue(Me._image, 283)
            End If
            Return Me._yResolution
        End Get
    End Property

    Public ReadOnly Property ResolutionUnit() As Int16?
        Get
            If (Me._resolutionUnit Is Nothing) Then
                Me._resolutionUnit = CType(GetLongValue(Me._image, 296), Int16)
            End If
            Return Me._resolutionUnit
        End Get
    End Property

    Public ReadOnly Property StripOffsets() As Int32?
        Get
            If (Me._stripOffsets Is Nothing) Then
                ' This tag carries one entry per strip. An image stored in three strips of 4-byte
                ' offsets gives a 12-byte item, which no branch of GetLongValue accepts, so the
                ' property then reads 0. Only an item of exactly 2, 4 or 8 bytes yields a number;
                ' the same holds for StripByteCounts.
                Me._stripOffsets = CType(GetLongValue(Me._image, 273), Int32)
            End If
            Return Me._stripOffsets
        End Get
    End Property

    Public ReadOnly Property RowsPerStrip() As Int32?
        Get
            If (Me._rowsPerStrip Is Nothing) Then
                Me._rowsPerStrip = CType(GetLongValue(Me._image, 278), Int32)
            End If
            Return Me._rowsPerStrip
        End Get
    End Property

    Public ReadOnly Property StripByteCounts() As Int32?
        Get
            If (Me._stripByteCounts Is Nothing) Then
                Me._stripByteCounts = CType(GetLongValue(Me._image, 279), Int32)
            End If
            Return Me._stripByteCounts
        End Get
    End Property

    Public ReadOnly Property JPEGInterchangeFormat() As Int32?
        Get
            If (Me._jPEGInterchangeFormat Is Nothing) Then
                Me._jPEGInterchangeFormat = CType(GetLongValue(Me._image, 513), Int32)
            End If
            Return Me._jPEGInterchangeFormat
        End Get
    End Property

    Public ReadOnly Property JPEGInterchangeFormatLength() As Int32?
        Get
            If (Me._jPEGInterchangeFormatLength Is Nothing) Then
                Me._jPEGInterchangeFormatLength = CType(GetLongValue(Me._image, 514), Int32)
            End If
            Return Me._jPEGInterchangeFormatLength
        End Get
    End Property

#End Region

    Public ReadOnly Property DateTime() As DateTime?
        Get
            If (Me._dateTime Is Nothing) Then
                ' The text is looked up first and parsed only when present. An absent tag leaves
                ' the field Nothing, so the property returns Nothing and the lookup is repeated on
                ' every access. How the text becomes a date rests wholly on
                ' StringUtil.ToDateTimeForExif.
                Dim dateString As String = GetStringValue(Me._image, 306)
                If dateString IsNot Nothing Then
                    Me._dateTime = StringUtil.ToDateTimeForExif(dateString)
                End If
            End If
            Return Me._dateTime
        End Get
    End Property

    Public ReadOnly Property ImageDescription() As String
        Get
            If (Me._imageDescription Is Nothing) Then
                ' A missing tag leaves the field Nothing, so this getter, like every string
                ' getter, repeats the lookup on each access. A tag that is present but holds only
                ' NUL bytes becomes an empty string, which is cached.
                Me._imageDescription = GetStringValue(Me._image, 270)
            End If
            Return Me._imageDescription
        End Get
    End Property

    Public ReadOnly Property Make() As String
        Get
            If (Me._make Is Nothing) Then
                Me._make = GetStringValue(Me._image, 271)
            End If
            Return Me._make
        End Get
    End Property

    Public ReadOnly Property Model() As String
        Get
            If (Me._model Is Nothing) Then
                Me._model = GetStringValue(Me._image, 272)
            End If
            Return Me._model
        End Get
    End Property

    Public ReadOnly Property Software() As String
        Get
            If (Me._software Is Nothing) Then
                Me._software = GetStringValue(Me._image, 305)
            End If
            Return Me._software
        End Get
    End Property

    Public ReadOnly Property Artist() As String
        Get
            If (Me._artist Is Nothing) Then
                Me._artist = GetStringValue(Me._image, 315)
            End If
            Return Me._artist
        End Get
    End Property

    Public ReadOnly Property Copyright() As String
        Get
            If (Me._copyright Is Nothing) Then
                Me._copyright = GetStringValue(Me._image, 33432)
            End If
            Return Me._copyright
        End Get
    End Property

    Public ReadOnly Property ExifVersion() As String
        Get
            If (Me._exifVersion Is Nothing) Then
                ' The version is stored as four raw bytes with no terminator. GetStringValue
                ' decodes them one character per byte, so the result is a four-character string.
                Me._exifVersion = GetStringValue(Me._image, 36864)
            End If
            Return Me._exifVersion
        End Get
    End Property

    Public ReadOnly Property FlashPixVersion() As String
        Get
            If (Me._flashPixVersion Is Nothing) Then
                Me._flashPixVersion = GetStringValue(Me._image, 40960)
            End If
            Return Me._flashPixVersion
        End Get
    End Property

    Public ReadOnly Property ColorSpace() As Int16?
        Get
            ' Worked through the shifts: 1 << 48 >> 48 is still 1. 65535 << 48 sets the sign bit
            ' of the Long, and the arithmetic right shift copies that bit back down across the
            ' upper 48 bits, leaving -1, which fits Int16.
            If (Me._colorSpace Is Nothing) Then
                ' The tag is an unsigned 16-bit value. Its bits are kept, so Uncalibrated (65535)
                ' reads as -1 instead of overflowing Int16.
                Me._colorSpace = CType(GetLongValue(Me._image, 40961) << 48 >> 48, Int16)
            End If
            Return Me._colorSpace
        End Get
    End Property

    Public ReadOnly Property ComponentsConfiguration() As String
        Get
            If (Me._componentsConfiguration Is Nothing) Then
                ' This tag holds small byte values, not text, so the result is a string of control
                ' characters, one per byte, after a trailing zero byte is trimmed. For example,
                ' bytes 1, 2, 3, 0 yield three characters with codes 1, 2 and 3.
                Me._componentsConfiguration = GetStringValue(Me._image, 37121)
            End If
            Return Me._componentsConfiguration
        End Get
    End Property

    Public ReadOnly Property CompressedBitsPerPixel() As Int64?
        Get
            If (Me._compressedBitsPerPixel Is Nothing) Then
                Me._compressedBitsPerPixel = GetLongValue(Me._image, 37122)
            End If
            Return Me._compressedBitsPerPixel
        End Get
    End Property

    Public ReadOnly Property PixelXDimension() As Int32?
        Get
            If (Me._pixelXDimension Is Nothing) Then
                ' The Exif standard allows this tag as a 2-byte or 4-byte integer; the length test
                ' in GetLongValue accepts either.
                Me._pixelXDimension = CType(GetLongValue(Me._image, 40962), Int32)
            End If
            Return Me._pixelXDimension
        End Get
    End Property

    Public ReadOnly Property PixelYDimension() As Int32?
        Get
            If (Me._pixelYDimension Is Nothing) Then
                Me._pixelYDimension = CType(GetLongValue(Me._image, 40963), Int32)
            End If
            Return Me._pixelYDimension
        End Get
    End Property

    Public ReadOnly Property MakerNote() As String
        Get
            If (Me._makerNote Is Nothing) Then
                ' This tag is binary. ASCII decoding turns every byte above 127 into '?' and keeps
                ' interior NULs, so the string cannot be turned back into the original bytes.
                Me._makerNote = GetStringValue(Me._image, 37500)
            End If
            Return Me._makerNote
        End Get
    End Property

    Public ReadOnly Property UserComment() As String
        Get
            If (Me._userComment Is Nothing) Then
                ' The whole item is decoded. The 8-byte character-code prefix that the Exif
                ' standard places at the start of this tag therefore stays in the returned string,
                ' and any non-ASCII comment bytes become '?'.
                Me._userComment = GetStringValue(Me._image, 37510)
            End If
            Return Me._userComment
        End Get
    End Property

    Public ReadOnly Property RelatedSoundFile() As String
        Get
            If (Me._relatedSoundFile Is Nothing) Then
                Me._relatedSoundFile = GetStringValue(Me._image, 40964)
            End If
            Return Me._relatedSoundFile
        End Get
    End Property

    Public ReadOnly Property DateTimeOriginal() As String
        Get
            If (Me._dateTimeOriginal Is Nothing) Then
                ' Unlike the DateTime property, this value is returned as raw text and never
                ' parsed.
                Me._dateTimeOriginal = GetStringValue(Me._image, 36867)
            End If
            Return Me._dateTimeOriginal
        End Get
    End Property

    Public ReadOnly Property DateTimeDigitized() As String
        Get
            If (Me._dateTimeDigitized Is Nothing) Then
                Me._dateTimeDigitized = GetStringValue(Me._image, 36868)
            End If
            Return Me._dateTimeDigitized
        End Get
    End Property

    Public ReadOnly Property SubSecTime() As String
        Get
            If (Me._subSecTime Is Nothing) Then
                Me._subSecTime = GetStringValue(Me._image, 37520)
            End If
            Return Me._subSecTime
        End Get
    End Property

    Public ReadOnly Property SubSecTimeOriginal() As String
        Get
            If (Me._subSecTimeOriginal Is Nothing) Then
                Me._subSecTimeOriginal = GetStringValue(Me._image, 37521)
            End If
            Return Me._subSecTimeOriginal
        End Get
    End Property

    Public ReadOnly Property SubSecTimeDigitized() As String
        Get
            If (Me._subSecTimeDigitized Is Nothing) Then
                Me._subSecTimeDigitized = GetStringValue(Me._image, 37522)
            End If
            Return Me._subSecTimeDigitized
        End Get
    End Property

    Public ReadOnly Property ExposureTime() As Int64?
        Get
            If (Me._exposureTime Is Nothing) Then
                ' Worked example of the packing: an exposure of 1/125 gives 125 × 2^32 + 1 =
                ' 536870912001, with 1 in the low 32 bits and 125 in the high 32 bits.
                Me._exposureTime = GetLongValue(Me._image, 33434)
            End If
            Return Me._exposureTime
        End Get
    End Property

    Public ReadOnly Property FNumber() As Int64?
        Get
            If (Me._fNumber Is Nothing) Then
                ' An aperture of f/2.8 stored as 28/10 reads as 10 × 2^32 + 28 = 42949672988.
                Me._fNumber = GetLongValue(Me._image, 33437)
            End If
            Return Me._fNumber
        End Get
    End Property

    Public ReadOnly Property ExposureProgram() As Int16?
        Get
            If (Me._exposureProgram Is Nothing) Then
                Me._exposureProgram = CType(GetLongValue(Me._image, 34850), Int16)
            End If
            Return Me._exposureProgram
        End Get
    End Property

    Public ReadOnly Property SpectralSensitivity() As String
        Get
            If (Me._spectralSensitivity Is Nothing) Then
                Me._spectralSensitivity = GetStringValue(Me._image, 34852)
            End If
            Return Me._spectralSensitivity
        End Get
    End Property

    Public ReadOnly Property ISOSpeedRatings() As Int16?
        Get
            If (Me._iSOSpeedRatings Is Nothing) Then
                Me._iSOSpeedRatings = CType(GetLongValue(Me._image, 34855), Int16)
            End If
            Return Me._iSOSpeedRatings
        End Get
    End Property

    Public ReadOnly Property OECF() As String
        Get
            If (Me._oECF Is Nothing) Then
                Me._oECF = GetStringValue(Me._image, 34856)
            End If
            Return Me._oECF
        End Get
    End Property

    Public ReadOnly Property ShutterSpeedValue() As Int64?
        Get
            If (Me._shutterSpeedValue Is Nothing) Then
                Me._shutterSpeedValue = GetLongValue(Me._image, 37377)
            End If
            Return Me._shutterSpeedValue
        End Get
    End Property

    Public ReadOnly Property ApertureValue() As Int64?
        Get
            If (Me._apertureValue Is Nothing) Then
                Me._apertureValue = GetLongValue(Me._image, 37378)
            End If
            Return Me._apertureValue
        End Get
    End Property

    Public ReadOnly Property BrightnessValue() As Int64?
        Get
            If (Me._brightnessValue Is Nothing) Then
                Me._brightnessValue = GetLongValue(Me._image, 37379)
            End If
            Return Me._brightnessValue
        End Get
    End Property

    Public ReadOnly Property ExposureBiasValue() As Int64?
        Get
            If (Me._exposureBiasValue Is Nothing) Then
                ' The Exif standard defines this tag as a signed rational, but GetLongValue reads
                ' it unsigned. A negative numerator therefore appears as its 32-bit
                ' two's-complement bits: -1/3 gives 3 × 2^32 + 4294967295 = 17179869183. A caller
                ' wanting the sign must reinterpret the low half as Int32. The same applies to
                ' ShutterSpeedValue and BrightnessValue.
                Me._exposureBiasValue = GetLongValue(Me._image, 37380)
            End If
            Return Me._exposureBiasValue
        End Get
    End Property

    Public ReadOnly Property MaxApertureValue() As Int64?
        Get
            If (Me._maxApertureValue Is Nothing) Then
                Me._maxApertureValue = GetLongValue(Me._image, 37381)
            End If
            Return Me._maxApertureValue
        End Get
    End Property

    Public ReadOnly Property SubjectDistance() As Int64?
        Get
            If (Me._subjectDistance Is Nothing) Then
                Me._subjectDistance = GetLongValue(Me._image, 37382)
            End If
            Return Me._subjectDistance
        End Get
    End Property

    Public ReadOnly Property MeteringMode() As Int16?
        Get
            If (Me._meteringMode Is Nothing) Then
                Me._meteringMode = CType(GetLongValue(Me._image, 37383), Int16)
            End If
            Return Me._meteringMode
        End Get
    End Property

    Public ReadOnly Property LightSource() As Int16?
        Get
            If (Me._lightSource Is Nothing) Then
                Me._lightSource = CType(GetLongValue(Me._image, 37384), Int16)
            End If
            Return Me._lightSource
        End Get
    End Property

    Public ReadOnly Property Flash() As Int16?
        Get
            If (Me._flash Is Nothing) Then
                Me._flash = CType(GetLongValue(Me._image, 37385), Int16)
            End If
            Return Me._flash
        End Get
    End Property

    Public ReadOnly Property FocalLength() As Int64?
        Get
            If (Me._focalLength Is Nothing) Then
                Me._focalLength = GetLongValue(Me._image, 37386)
            End If
            Return Me._focalLength
        End Get
    End Property

    Public ReadOnly Property FlashEnergy() As Int64?
        Get
            If (Me._flashEnergy Is Nothing) Then
                Me._flashEnergy = GetLongValue(Me._image, 41483)
            End If
            Return Me._flashEnergy
        End Get
    End Property

    Public ReadOnly Property SpatialFrequencyResponse() As String
        Get
            If (Me._spatialFrequencyResponse Is Nothing) Then
                Me._spatialFrequencyResponse = GetStringValue(Me._image, 41484)
            End If
            Return Me._spatialFrequencyResponse
        End Get
    End Property

    Public ReadOnly Property FocalPlaneXResolution() As Int64?
        Get
            If (Me._focalPlaneXResolution Is Nothing) Then
                Me._focalPlaneXResolution = GetLongValue(Me._image, 41486)
            End If
            Return Me._focalPlaneXResolution
        End Get
    End Property

    Public ReadOnly Property FocalPlaneYResolution() As Int64?
        Get
            If (Me._focalPlaneYResolution Is Nothing) Then
                Me._focalPlaneYResolution = GetLongValue(Me._image, 41487)
            End If
            Return Me._focalPlaneYResolution
        End Get
    End Property

    Public ReadOnly Property FocalPlaneResolutionUnit() As Int16?
        Get
            If (Me._focalPlaneResolutionUnit Is Nothing) Then
                Me._focalPlaneResolutionUnit = CType(GetLongValue(Me._image, 41488), Int16)
            End If
            Return Me._focalPlaneResolutionUnit
        End Get
    End Property

    Public ReadOnly Property ExposureIndex() As Int64?
        Get
            If (Me._exposureIndex Is Nothing) Then
                Me._exposureIndex = GetLongValue(Me._image, 41493)
            End If
            Return Me._exposureIndex
        End Get
    End Property

    Public ReadOnly Property SensingMethod() As Int16?
        Get
            If (Me._sensingMethod Is Nothing) Then
                Me._sensingMethod = CType(GetLongValue(Me._image, 41495), Int16)
            End If
            Return Me._sensingMethod
        End Get
    End Property

    Public ReadOnly Property FileSource() As String
        Get
            If (Me._fileSource Is Nothing) Then
                ' The Exif standard stores this tag as a single undefined byte. It comes back as a
                ' one-character string whose character code equals that byte; a zero byte is
                ' trimmed to an empty string.
                Me._fileSource = GetStringValue(Me._image, 41728)
            End If
            Return Me._fileSource
        End Get
    End Property

    Public ReadOnly Property SceneType() As String
        Get
            If (Me._sceneType Is Nothing) Then
                Me._sceneType = GetStringValue(Me._image, 41729)
            End If
            Return Me._sceneType
        End Get
    End Property

    Public ReadOnly Property CFAPattern() As String
        Get
            If (Me._cFAPattern Is Nothing) Then
                Me._cFAPattern = GetStringValue(Me._image, 41730)
            End If
            Return Me._cFAPattern
        End Get
    End Property

#End Region

#End Region

#Region "Method Section"
    ''' <summary>
    ''' Decodes the raw bytes of one property item as ASCII and strips NUL characters from both
    ''' ends. For example, the bytes of "ABC" followed by a terminating 0 byte give "ABC". GDI+
    ''' throws ArgumentException for a tag the image lacks. The empty Catch turns that, a Nothing
    ''' image or any other failure into a Nothing result, which the string getters treat as not yet
    ''' read.
    ''' </summary>
    Public Shared Function GetStringValue(ByVal image As Image, ByVal id As Integer) As String
        Dim result As String = Nothing
        Try
            Dim value As PropertyItem = image.GetPropertyItem(id)
            If value IsNot Nothing Then
                ' Trim removes NULs only at the two ends; a NUL between two strings in one item
                ' stays, and space padding is kept. Encoding.ASCII maps each byte above 127 to
                ' '?'.
                result = Encoding.ASCII.GetString(value.Value).Trim(ControlChars.NullChar)
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Reads a numeric tag as an unsigned integer chosen by the item's byte length: 2 bytes as
    ''' UInt16, 4 bytes as UInt32 and 8 bytes (a rational) as UInt64, the numerator in the low
    ''' half and the denominator in the high half. An absent tag, a Nothing image, a length no branch
    ''' accepts, or any exception all return 0. Callers therefore cannot tell an absent tag from
    ''' a stored zero.
    ''' </summary>
    Public Shared Function GetLongValue(ByVal image As Image, ByVal id As Integer) As Long
        Dim result As Long
        Try
            ' For a tag the image lacks, GetPropertyItem throws rather than returning Nothing.
            ' That case reaches the empty Catch, and result keeps its default of 0.
            Dim value As PropertyItem = image.GetPropertyItem(id)
            If value IsNot Nothing Then
                If value.Len = 2 Then
                    ' 2-byte and 4-byte values are read unsigned and widened, so the result is
                    ' never negative here: bytes FF FF give 65535, not -1.
                    result = BitConverter.ToUInt16(value.Value, 0)
                ElseIf value.Len = 4 Then
                    result = BitConverter.ToUInt32(value.Value, 0)
                ElseIf value.Len = 8 Then
                    ' A UInt64 above Long.MaxValue, meaning a denominator with its top bit set,
                    ' makes CLng throw OverflowException before the assignment. The Catch then
                    ' leaves result at 0.
                    result = CLng(BitConverter.ToUInt64(value.Value, 0))
                End If
            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Builds one line per property in declaration order, with no labels. Numeric properties always
    ''' print, because their getters never end as Nothing: an absent tag prints 0. DateTime prints
    ''' an empty line when absent, and each string property is skipped when Nothing. Line positions
    ''' therefore shift from image to image and cannot be mapped back to tags by index. Reading
    ''' every getter also means an OverflowException from a narrowing getter escapes from here.
    ''' </summary>
    Public Function ToLongString() As String
        Dim result As New StringBuilder
        result.AppendLine(Me.ImageWidth.ToString())
        result.AppendLine(Me.ImageLength.ToString())
        result.AppendLine(Me.Compression.ToString())
        result.AppendLine(Me.PhotometricInterpretation.ToString())
        result.AppendLine(Me.Orientation.ToString())
        result.AppendLine(Me.SamplesPerPixel.ToString())
        result.AppendLine(Me.PlanarConfiguration.ToString())
        result.AppendLine(Me.YCbCrPositioning.ToString())
        result.AppendLine(Me.XResolution.ToString())
        result.AppendLine(Me.YResolution.ToString())
        result.AppendLine(Me.ResolutionUnit.ToString())
        result.AppendLine(Me.StripOffsets.ToString())
        result.AppendLine(Me.RowsPerStrip.ToString())
        result.AppendLine(Me.StripByteCounts.ToString())
        result.AppendLine(Me.JPEGInterchangeFormat.ToString())
        result.AppendLine(Me.JPEGInterchangeFormatLength.ToString())
        ' A DateTime value is formatted with the current culture, so the text differs between
        ' machines; a Nothing value gives an empty line.
        result.AppendLine(Me.DateTime.ToString())
        ' Each string getter is called twice here, once to test and once to append. When the tag
        ' is absent, both calls go back to the image, since Nothing is not cached.
        If (Me.ImageDescription IsNot Nothing) Then
            result.AppendLine(Me.ImageDescription.ToString())
        End If
        If (Me.Make IsNot Nothing) Then
            result.AppendLine(Me.Make.ToString())
        End If
        If (Me.Model IsNot Nothing) Then
            result.AppendLine(Me.Model.ToString())
        End If
        If (Me.Software IsNot Nothing) Then
            result.AppendLine(Me.Software.ToString())
        End If
        If (Me.Artist IsNot Nothing) Then
            result.AppendLine(Me.Artist.ToString())
        End If
        If (Me.Copyright IsNot Nothing) Then
            result.AppendLine(Me.Copyright.ToString())
        End If
        If (Me.ExifVersion IsNot Nothing) Then
            result.AppendLine(Me.ExifVersion.ToString())
        End If
        If (Me.FlashPixVersion IsNot Nothing) Then
            result.AppendLine(Me.FlashPixVersion.ToString())
        End If
        result.AppendLine(Me.ColorSpace.ToString())
        If (Me.ComponentsConfiguration IsNot Nothing) Then
            result.AppendLine(Me.ComponentsConfiguration.ToString())
        End If
        result.AppendLine(Me.CompressedBitsPerPixel.ToString())
        result.AppendLine(Me.PixelXDimension.ToString())
        result.AppendLine(Me.PixelYDimension.ToString())
        If (Me.MakerNote IsNot Nothing) Then
            result.AppendLine(Me.MakerNote.ToString())
        End If
        If (Me.UserComment IsNot Nothing) Then
            result.AppendLine(Me.UserComment.ToString())
        End If
        If (Me.RelatedSoundFile IsNot Nothing) Then
            result.AppendLine(Me.RelatedSoundFile.ToString())
        End If
        If (Me.DateTimeOriginal IsNot Nothing) Then
            result.AppendLine(Me.DateTimeOriginal.ToString())
        End If
        If (Me.DateTimeDigitized IsNot Nothing) Then
            result.AppendLine(Me.DateTimeDigitized.ToString())
        End If
        If (Me.SubSecTime IsNot Nothing) Then
            result.AppendLine(Me.SubSecTime.ToString())
        End If
        If (Me.SubSecTimeOriginal IsNot Nothing) Then
            result.AppendLine(Me.SubSecTimeOriginal.ToString())
        End If
        If (Me.SubSecTimeDigitized IsNot Nothing) Then
            result.AppendLine(Me.SubSecTimeDigitized.ToString())
        End If
        ' Rational getters print their packed 64-bit form, not a quotient; an exposure of 1/125
        ' appears as 536870912001.
        result.AppendLine(Me.ExposureTime.ToString())
        result.AppendLine(Me.FNumber.ToString())
        result.AppendLine(Me.ExposureProgram.ToString())
        If (Me.SpectralSensitivity IsNot Nothing) Then
            result.AppendLine(Me.SpectralSensitivity.ToString())
        End If
        result.AppendLine(Me.ISOSpeedRatings.ToString())
        If (Me.OECF IsNot Nothing) Then
            result.AppendLine(Me.OECF.ToString())
        End If
        result.AppendLine(Me.ShutterSpeedValue.ToString())
        result.AppendLine(Me.ApertureValue.ToString())
        result.AppendLine(Me.BrightnessValue.ToString())
        result.AppendLine(Me.ExposureBiasValue.ToString())
        result.AppendLine(Me.MaxApertureValue.ToString())
        result.AppendLine(Me.SubjectDistance.ToString())
        result.AppendLine(Me.MeteringMode.ToString())
        result.AppendLine(Me.LightSource.ToString())
        result.AppendLine(Me.Flash.ToString())
        result.AppendLine(Me.FocalLength.ToString())
        result.AppendLine(Me.FlashEnergy.ToString())
        If (Me.SpatialFrequencyResponse IsNot Nothing) Then
            result.AppendLine(Me.SpatialFrequencyResponse.ToString())
        End If
        result.AppendLine(Me.FocalPlaneXResolution.ToString())
        result.AppendLine(Me.FocalPlaneYResolution.ToString())
        result.AppendLine(Me.FocalPlaneResolutionUnit.ToString())
        result.AppendLine(Me.ExposureIndex.ToString())
        result.AppendLine(Me.SensingMethod.ToString())
        If (Me.FileSource IsNot Nothing) Then
            result.AppendLine(Me.FileSource.ToString())
        End If
        If (Me.SceneType IsNot Nothing) Then
            result.AppendLine(Me.SceneType.ToString())
        End If
        If (Me.CFAPattern IsNot Nothing) Then
            result.AppendLine(Me.CFAPattern.ToString())
        End If
        Return result.ToString()
    End Function
#End Region

#Region "Constructor Section"
    ''' <summary>
    ''' Stores the image reference only. No metadata is read here, so construction cannot fail on a
    ''' bad image; failures appear, or are swallowed, on the first property access.
    ''' </summary>
    Public Sub New(ByVal image As Image)
        Me._image = image
    End Sub
#End Region

End Class
