<?php
// SynoNor-Verbindungsskript (Shopware vor 5.0): verkleinert media/image/<subfolder><filename> auf w x h nach
// media/image/thumbnail/<subfolder><Name>_<w>x<h>.<destext> (format=jpeg: als JPEG) und antwortet "success".
$shopRoot = dirname(dirname(dirname(dirname(__DIR__))));
$datei = basename($_GET['filename']);
$unterordner = trim(str_replace('..', '', (string)$_GET['subfolder']), '/');
$unterordner = $unterordner === '' ? '' : $unterordner . '/';
$quelle = $shopRoot . '/media/image/' . $unterordner . $datei;
$bild = @imagecreatefromstring((string)@file_get_contents($quelle));
if ($bild === false) {
    die('Bild nicht lesbar: ' . $unterordner . $datei);
}
$b = (int)$_GET['w'];
$h = (int)$_GET['h'];
$faktor = min(1, $b / imagesx($bild), $h / imagesy($bild));
$klein = imagecreatetruecolor(max(1, (int)round(imagesx($bild) * $faktor)), max(1, (int)round(imagesy($bild) * $faktor)));
imagealphablending($klein, false);
imagesavealpha($klein, true);
imagecopyresampled($klein, $bild, 0, 0, 0, 0, imagesx($klein), imagesy($klein), imagesx($bild), imagesy($bild));
$endung = preg_replace('/[^a-z]/', '', strtolower($_GET['destext']));
$ziel = $shopRoot . '/media/image/thumbnail/' . $unterordner . pathinfo($datei, PATHINFO_FILENAME) . '_' . $b . 'x' . $h . '.' . $endung;
@mkdir(dirname($ziel), 0775, true);
if (isset($_GET['format']) && $_GET['format'] === 'jpeg' || $endung === 'jpg' || $endung === 'jpeg') {
    $ok = imagejpeg($klein, $ziel, 90);
} elseif ($endung === 'gif') {
    $ok = imagegif($klein, $ziel);
} else {
    $ok = imagepng($klein, $ziel);
}
echo $ok ? 'success' : 'Fehler beim Schreiben: ' . $ziel;
