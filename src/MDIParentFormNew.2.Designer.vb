Partial Class MDIParentFormNew
    Inherits C1.Win.C1Ribbon.C1RibbonForm

    Friend WithEvents SeparatorOne As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents LabelOne As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents TextBoxOne As C1.Win.C1Ribbon.RibbonTextBox
    Friend WithEvents SeparatorTwo As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonOne As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorThree As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonTwo As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupOne As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonThree As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorFour As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonFour As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupTwo As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonFive As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorFive As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonSix As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupThree As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonSeven As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ConfigToolBar As C1.Win.C1Ribbon.RibbonConfigToolBar
    Friend WithEvents ApplicationMenu As C1.Win.C1Ribbon.RibbonApplicationMenu
    Friend WithEvents QuickAccessToolBar As C1.Win.C1Ribbon.RibbonQat
    Friend WithEvents Ribbon As C1.Win.C1Ribbon.C1Ribbon
    Friend WithEvents TabOne As C1.Win.C1Ribbon.RibbonTab
    Friend WithEvents GroupFour As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonEight As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupFive As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonNine As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorSix As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonTen As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorSeven As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents SearchTextBox2 As C1.Win.C1Ribbon.RibbonTextBox
    Friend WithEvents SeparatorEight As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonEleven As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorNine As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonTwelve As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupSix As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonThirteen As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupSeven As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonFourteen As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorTen As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents ButtonFifteen As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents GroupEight As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents ButtonSixteen As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents SeparatorEleven As C1.Win.C1Ribbon.RibbonSeparator
End Class
