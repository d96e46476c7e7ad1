Option Strict On
Option Explicit On
Imports System.Drawing.Image
Imports System.Drawing

''' <summary>
''' Loads every toolbar picture from the icons folder under installFolder once, keeps each in a
''' shared field, and puts the starting picture on the matching picture box of the default Form1
''' instance. Back, forward and stop have four pictures each and start on their grey one. The other
''' fourteen buttons have three each and start on their normal one. LoadImages must run first, after
''' Form1's controls exist; InitializeImages then only copies the already loaded normal pictures
''' back onto those fourteen buttons without reading the disk. The hot and click pictures are only
''' filled here; nothing in this module puts them on a control.
''' </summary>
Module LoadImagesModule

    ''' <summary>
    ''' Normal back picture; LoadImages shows the grey one on pic_back instead, and nothing in this
    ''' module assigns this one to a control.
    ''' </summary>
    Friend back_image As Image

    ''' <summary>
    ''' Grey variants exist only for back, forward and stop, the three buttons that start out
    ''' disabled.
    ''' </summary>
    Friend back_image_grey As Image
    Friend back_image_hot As Image
    Friend back_image_click As Image

    ''' <summary>
    ''' Same four-picture set as back, shown on pic_forward.
    ''' </summary>
    Friend forward_image As Image

    Friend forward_image_grey As Image
    Friend forward_image_hot As Image
    Friend forward_image_click As Image


    ''' <summary>
    ''' Same four-picture set as back, shown on pic_stop.
    ''' </summary>
    Friend stop_image As Image

    Friend stop_image_grey As Image
    Friend stop_image_hot As Image
    Friend stop_image_click As Image


    ''' <summary>
    ''' Refresh and every button below it have no grey variant, so this module only ever shows them
    ''' in their normal state.
    ''' </summary>
    Friend refresh_image As Image

    Friend refresh_image_hot As Image
    Friend refresh_image_click As Image

    Friend home_image As Image

    Friend home_image_hot As Image
    Friend home_image_click As Image

    Friend print_image As Image

    Friend print_image_hot As Image
    Friend print_image_click As Image

    Friend history_image As Image

    Friend history_image_hot As Image
    Friend history_image_click As Image


    Friend favorites_image As Image

    Friend favorites_image_hot As Image
    Friend favorites_image_click As Image


    ''' <summary>
    ''' The password wizard set is shown on pic_password.
    ''' </summary>
    Friend password_wizard_image As Image

    Friend password_wizard_image_hot As Image
    Friend password_wizard_image_click As Image

    ''' <summary>
    ''' The mail set is shown on pic_email.
    ''' </summary>
    Friend mail_image As Image

    Friend mail_image_hot As Image
    Friend mail_image_click As Image


    ''' <summary>
    ''' The form wizard set is shown on pic_formwizard.
    ''' </summary>
    Friend form_wizard_image As Image

    Friend form_wizard_image_hot As Image
    Friend form_wizard_image_click As Image


    Friend music_image As Image

    Friend music_image_hot As Image
    Friend music_image_click As Image


    Friend weather_image As Image

    Friend weather_image_hot As Image
    Friend weather_image_click As Image

    Friend games_image As Image

    Friend games_image_hot As Image
    Friend games_image_click As Image


    ''' <summary>
    ''' The cd set is shown on pic_mediaPlayer.
    ''' </summary>
    Friend cd_image As Image

    Friend cd_image_hot As Image
    Friend cd_image_click As Image

    Friend messenger_image As Image

    Friend messenger_image_hot As Image
    Friend messenger_image_click As Image

    Friend news_image As Image

    Friend news_image_hot As Image
    Friend news_image_click As Image

    'all images are loaded into memory to save any unncessary drive activities
    Friend Sub LoadImages()

        'load back button images
        back_image_grey = Drawing.Image.FromFile(installFolder & "icons/back_grey.gif")
        ' Each path is installFolder, which already ends in a slash, plus a relative name such as
        ' icons/back.gif. FromFile throws if a file is missing or is not a valid image, so one
        ' absent icon stops LoadImages at that point and leaves every later field Nothing and
        ' every later button without a picture. FromFile also keeps each file open until its image
        ' is disposed.
        back_image = Drawing.Image.FromFile(installFolder & "icons/back.gif")
        ' Normal and grey pictures are GIF files while hot and click pictures are JPEG files, so a
        ' replacement icon must keep the extension these paths expect.
        back_image_hot = Drawing.Image.FromFile(installFolder & "icons/back_hot.jpg")
        back_image_click = Drawing.Image.FromFile(installFolder & "icons/back_click.jpg")

        'back button is not enabled
        Form1.pic_back.Image = back_image_grey

        'load forward button images
        forward_image_grey = System.Drawing.Image.FromFile(installFolder & "icons/forward_grey.gif")
        ' Forward follows the same pattern as back: load all four pictures, then show the grey
        ' one.
        forward_image = System.Drawing.Image.FromFile(installFolder & "icons/forward.gif")
        forward_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/forward_hot.jpg")
        forward_image_click = System.Drawing.Image.FromFile(installFolder & "icons/forward_click.jpg")

        'forwrd button is not enabled
        Form1.pic_forward.Image = forward_image_grey

        'load stop button images
        stop_image_grey = System.Drawing.Image.FromFile(installFolder & "icons/stop_grey.gif")
        stop_image = System.Drawing.Image.FromFile(installFolder & "icons/stop.gif")
        stop_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/stop_hot.jpg")
        stop_image_click = System.Drawing.Image.FromFile(installFolder & "icons/stop_click.jpg")

        'stop button is not enabled
        Form1.pic_stop.Image = stop_image_grey

        'load refresh images
        refresh_image = System.Drawing.Image.FromFile(installFolder & "icons/refresh.gif")
        ' Refresh has only three pictures, so unlike the buttons above it starts on its normal
        ' picture.
        refresh_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/refresh_hot.jpg")
        refresh_image_click = System.Drawing.Image.FromFile(installFolder & "icons/refresh_click.jpg")

        'refresh button is enabled
        Form1.pic_refresh.Image = refresh_image


        'load home button sequences
        home_image = System.Drawing.Image.FromFile(installFolder & "icons/home.gif")
        home_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/home_hot.jpg")
        home_image_click = System.Drawing.Image.FromFile(installFolder & "icons/home_click.jpg")

        ' Home starts enabled, as it has no disabled picture to show.
        Form1.pic_home.Image = home_image

        'load print button sequences
        print_image = System.Drawing.Image.FromFile(installFolder & "icons/print.gif")
        print_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/print_hot.jpg")
        print_image_click = System.Drawing.Image.FromFile(installFolder & "icons/print_click.jpg")


        Form1.pic_print.Image = print_image

        'load history button sequences
        history_image = System.Drawing.Image.FromFile(installFolder & "icons/history.gif")
        history_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/history_hot.jpg")
        history_image_click = System.Drawing.Image.FromFile(installFolder & "icons/history_click.jpg")

        Form1.pic_history.Image = history_image

        'load favorites button sequences
        favorites_image = System.Drawing.Image.FromFile(installFolder & "icons/favorites.gif")
        favorites_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/favorites_hot.jpg")
        favorites_image_click = System.Drawing.Image.FromFile(installFolder & "icons/favorites_click.jpg")


        Form1.pic_favorites.Image = favorites_image

        'load mail button sequences
        mail_image = System.Drawing.Image.FromFile(installFolder & "icons/mail.gif")
        mail_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/mail_hot.jpg")
        mail_image_click = System.Drawing.Image.FromFile(installFolder & "icons/mail_click.jpg")


        Form1.pic_email.Image = mail_image

        'load password wizard button sequences
        password_wizard_image = System.Drawing.Image.FromFile(installFolder & "icons/password_wizard.gif")
        password_wizard_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/password_wizard_hot.jpg")
        password_wizard_image_click = System.Drawing.Image.FromFile(installFolder & "icons/password_wizard_click.jpg")

        Form1.pic_password.Image = password_wizard_image


        'load form wizard button sequences
        form_wizard_image = System.Drawing.Image.FromFile(installFolder & "icons/form_wizard.gif")
        form_wizard_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/form_wizard_hot.jpg")
        form_wizard_image_click = System.Drawing.Image.FromFile(installFolder & "icons/form_wizard_click.jpg")

        Form1.pic_formwizard.Image = form_wizard_image

        'load music button sequences
        music_image = System.Drawing.Image.FromFile(installFolder & "icons/music.gif")
        music_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/music_hot.jpg")
        music_image_click = System.Drawing.Image.FromFile(installFolder & "icons/music_click.jpg")

        Form1.pic_music.Image = music_image

        'load weather button sequences
        weather_image = System.Drawing.Image.FromFile(installFolder & "icons/weather.gif")
        weather_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/weather_hot.jpg")
        weather_image_click = System.Drawing.Image.FromFile(installFolder & "icons/weather_click.jpg")


        Form1.pic_weather.Image = weather_image

        'load games button sequences
        games_image = System.Drawing.Image.FromFile(installFolder & "icons/games.gif")
        games_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/games_hot.jpg")
        games_image_click = System.Drawing.Image.FromFile(installFolder & "icons/games_click.jpg")

        Form1.pic_games.Image = games_image

        'load cd button sequences
        cd_image = System.Drawing.Image.FromFile(installFolder & "icons/cd.gif")
        cd_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/cd_hot.jpg")
        cd_image_click = System.Drawing.Image.FromFile(installFolder & "icons/cd_click.jpg")

        ' The cd pictures go to pic_mediaPlayer, not a control named after cd.
        Form1.pic_mediaPlayer.Image = cd_image

        'load messenger button sequences
        messenger_image = System.Drawing.Image.FromFile(installFolder & "icons/messenger.gif")
        messenger_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/messenger_hot.jpg")
        messenger_image_click = System.Drawing.Image.FromFile(installFolder & "icons/messenger_click.jpg")

        Form1.pic_messenger.Image = messenger_image

        'load news button sequences
        news_image = System.Drawing.Image.FromFile(installFolder & "icons/news.gif")
        news_image_hot = System.Drawing.Image.FromFile(installFolder & "icons/news_hot.jpg")
        news_image_click = System.Drawing.Image.FromFile(installFolder & "icons/news_click.jpg")

        ' If no load threw, all 54 image fields are filled once this line runs.
        Form1.pic_news.Image = news_image
    End Sub

    'inintialize all buttons
    Friend Sub InitializeImages()
        ' Puts the normal picture back on each of the fourteen three-picture buttons; back,
        ' forward and stop are left alone, so whether they show grey is kept. It only reads the
        ' fields, so if called before LoadImages it assigns Nothing and the boxes go blank.
        Form1.pic_refresh.Image = refresh_image
        Form1.pic_home.Image = home_image
        Form1.pic_print.Image = print_image
        Form1.pic_history.Image = history_image
        Form1.pic_email.Image = mail_image
        Form1.pic_favorites.Image = favorites_image
        Form1.pic_password.Image = password_wizard_image
        Form1.pic_formwizard.Image = form_wizard_image
        Form1.pic_music.Image = music_image
        Form1.pic_weather.Image = weather_image
        Form1.pic_games.Image = games_image
        ' cd_image on pic_mediaPlayer matches the pairing used in LoadImages.
        Form1.pic_mediaPlayer.Image = cd_image
        Form1.pic_messenger.Image = messenger_image
        Form1.pic_news.Image = news_image
    End Sub

End Module
