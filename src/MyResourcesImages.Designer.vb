Friend Enum MyResourcesImages

<System.ComponentModel.Description("white.jpg")> _
white

<System.ComponentModel.Description("logo_pq_splash.png")> _
LogoGalmelioSplash

<System.ComponentModel.Description("logo_galmelio.png")> _
logoGalmelio

End Enum
