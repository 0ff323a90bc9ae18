<!-- Stand-in for the gallery website's index page (app/index.php), served as static HTML by
     python3 -m http.server 8765 --bind 127.0.0.1 --directory stubs/gallery -->
<html>
<head><title>Wallpapers</title></head>
<body>
<h1>Wallpapers</h1>
<ul>
<li><a href="http://dsk-localhost:8765/wallpapers/blue.png"><img src="../wallpapers/blue.png" alt="Blue"> Blue</a></li>
<li><a href="http://dsk-localhost:8765/wallpapers/green.png"><img src="../wallpapers/green.png" alt="Green"> Green</a></li>
</ul>
</body>
</html>
