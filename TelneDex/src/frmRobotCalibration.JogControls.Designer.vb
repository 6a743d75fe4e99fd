Partial Class frmRobotCalibration
    Inherits System.Windows.Forms.Form

    Friend WithEvents TopZ_plus_32 As System.Windows.Forms.Button
    Friend WithEvents BackY_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents FrontY_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents BottomY_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents BackX_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents FrontX_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents BottomX_Plus_32 As System.Windows.Forms.Button
    Friend WithEvents BackY_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents FrontY_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents BottomY_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents BackX_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents FrontX_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents BottomX_Minus_32 As System.Windows.Forms.Button
    Friend WithEvents TopY_plus_32 As System.Windows.Forms.Button
    Friend WithEvents TopY_minus_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2Z_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2Z_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2Y_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2Y_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2X_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents TOP2X_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2Z_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2Z_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2Y_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2X_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2Y_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BOTTOM2X_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2Z_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2Z_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2Y_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2X_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2Y_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents FRONT2X_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2Z_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2Z_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2Y_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2X_PLUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2Y_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents BACK2X_MINUS_32 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtRobotLocation As System.Windows.Forms.TextBox
    Friend WithEvents BtnStepRobot As System.Windows.Forms.Button
    Friend WithEvents txtStepRobot As System.Windows.Forms.TextBox
End Class
