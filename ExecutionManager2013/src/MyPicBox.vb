''' <summary>
''' 印刷方法の見本画像。選択中は BorderStyle が FixedSingle になる。
''' </summary>
Public Class MyPicBox
    Inherits System.Windows.Forms.PictureBox
End Class
